/*
 * Lets the user assign each of seven architectural line roles (wall, door, door jambs, window
 * jambs, window, window glass, window sill) to a drawing layer with a color and linetype. Settings
 * persist through Common.Methods.readLast/saveLast under regFolder, one key group per entry of
 * regSubKeys. When the drawing has at most one layer, the constructor first creates five default
 * layers and seeds saved settings from them. Each layerUC's Load handler then calls setLayerUC,
 * which restores the saved values and may prompt when they differ from the layer's current color
 * or linetype. OK saves every control and writes its color and linetype onto the layer; Import and
 * Export move the same values through an INI file.
 */
using Autodesk.AutoCAD.Colors;
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.Runtime;
using aCommon;
using Common;
using psCommon;
using dordeLin.Properties;
using System;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using layerTools;

namespace dordeLin
{
    public partial class LayersSetArchForm : Form
    {
        /// <summary>
        /// Every setting key is a subkey followed by a suffix, so the subkey sWall gives
        /// "{sWall}LinesLayerName", "{sWall}LinesColorMethod" and so on, all under this path.
        /// </summary>
        public static string regFolder = $@"Software\{psCommon.Methods.companyName}\{Commands.psSetLayersSoftwareName}\";

        private static string sAr = Settings.Default.sDoor;

        private static string sWall = Settings.Default.sWall;

        private static string sDoor = Settings.Default.sDoor;

        private static string sJambs = Settings.Default.sJambs;

        private static string sWindow = Settings.Default.sWindow;

        private static string sLines = Settings.Default.sLines;

        private static string sGlass = Settings.Default.sGlass;

        private static string sSill = Settings.Default.sSill;

        private static string psLayerIO = Settings.Default.psLayerIO;

        /// <summary>
        /// Composite subkeys join the two setting strings with no separator; the same strings
        /// appear in regSubKeys and serve as INI section names.
        /// </summary>
        private static string doorJambs = string.Format("{0}{1}", sDoor, sJambs);

        private static string windowJambs = string.Format("{0}{1}", sWindow, sJambs);

        private static string windowGlass = string.Format("{0}{1}", sWindow, sGlass);

        private static string windowSill = string.Format("{0}{1}", sWindow, sSill);

        /// <summary>
        /// Only five default layers exist: door jambs share the door layer and window jambs the
        /// window layer, as the switch in the constructor shows.
        /// </summary>
        private static string defaultWallLayer = string.Format("Ar{0}", sWall);

        private static string defaultDoorLayer = string.Format("Ar{0}", sDoor);

        private static string defaultWindowLayer = string.Format("Ar{0}", sWindow);

        private static string defaultWindowGlassLayer = string.Format("Ar{0}", windowGlass);

        private static string defaultWindowSillLayer = string.Format("Ar{0}", windowSill);

        /// <summary>
        /// Parallel to defaultLayerColors and defaultLayerDescriptions: index i of each is passed
        /// together to createLayer.
        /// </summary>
        private string[] defaultLayers = { defaultWallLayer, defaultDoorLayer, defaultWindowLayer, defaultWindowGlassLayer, defaultWindowSillLayer };

        private short[] defaultLayerColors = new short[5]
        {
            7,
            50,
            3,
            4,
            8
        };

        private string[] defaultLayerDescriptions = new string[5]
        {
            "Wall lines",
            "Door lines",
            "Window lines",
            "Window glass lines",
            "Window sill lines"
        };

        /// <summary>
        /// The order here matches allUCs and the cases of the constructor's switch, so index j
        /// names the same role in all three.
        /// </summary>
        public static string[] regSubKeys = new string[7]
        {
            sWall,
            sDoor,
            string.Format("{0}{1}", sDoor, sJambs),
            string.Format("{0}{1}", sWindow, sJambs),
            sWindow,
            string.Format("{0}{1}", sWindow, sGlass),
            string.Format("{0}{1}", sWindow, sSill)
        };

        /// <summary>
        /// Set only by OK; FormClosed reads it to decide whether to reset the opening sizes.
        /// </summary>
        private bool apply;

        /// <summary>
        /// Snapshot of the drawing's layers, indexed by positions found in allLayerNames(), so it
        /// is re-read after any layer is created.
        /// </summary>
        private LayerTableRecord[] layers;

        /// <summary>
        /// These static flags are shared by the static setColor and setLinetype across all seven
        /// controls; the constructor resets them so each opening of the form prompts afresh.
        /// </summary>
        private static bool applyColorResolutionToAll = false;

        private static bool applyLinetypeResolutionToAll = false;

        private static bool applyStandardColorToAll = false;

        /// <summary>
        /// Names of layers whose color or linetype setLayerUC has already settled; each array grows
        /// by one per new name.
        /// </summary>
        private string[] layerColorsResolved = new string[0];

        private string[] layerLinetypesResolved = new string[0];

        private string[] layersPlottableResolved = new string[0];

        /// <summary>
        /// Static so the static setters and other forms can reach the controls; filled in the same
        /// order as regSubKeys.
        /// </summary>
        public static layerUC[] allUCs;

        public LayersSetArchForm()
        {
            applyColorResolutionToAll = false;
            applyLinetypeResolutionToAll = false;
            applyStandardColorToAll = false;
            layers = getAllLayers();
            // With at most one layer the drawing is treated as unset: defaults are created and
            // both color flags are set so saved colors are kept without any prompt.
            if (layers.Length <= 1)
            {
                applyColorResolutionToAll = true;
                applyStandardColorToAll = true;
                // Pads the colors to the layer count; with five names and five colors this loop
                // does not run.
                if (defaultLayers.Count() > defaultLayerColors.Count())
                {
                    int num = defaultLayerColors.Count() - 1;
                    while (defaultLayerColors.Count() < defaultLayers.Count())
                    {
                        defaultLayerColors = (short[])Common.Methods.ResizeArray(defaultLayerColors, defaultLayerColors.Length + 1);
                        defaultLayerColors[num] = 7;
                        num++;

                    }
                }
                if (defaultLayers.Count() > defaultLayerDescriptions.Count())
                {
                    int num2 = defaultLayerDescriptions.Count() - 1;
                    while (defaultLayerDescriptions.Count() < defaultLayerDescriptions.Count())
                    {
                        defaultLayerDescriptions = (string[])Common.Methods.ResizeArray(defaultLayerDescriptions, defaultLayerDescriptions.Length + 1);
                        defaultLayerDescriptions[num2] = "";
                        num2++;

                    }
                }
                // Creates each default layer with its paired color index, the Continuous linetype
                // and its description.
                for (int i = 0; i < defaultLayers.Length; i++)
                {
                    layerTools.Methods.createLayer(defaultLayers[i], defaultLayerColors[i], "Continuous", defaultLayerDescriptions[i]);
                }
                // Seeds saved settings for all seven subkeys from the layer each role defaults to,
                // so the Load handlers find values on first use.
                for (int j = 0; j < regSubKeys.Length; j++)
                {
                    LayerTableRecord layerTableRecord = null;
                    // Example: j = 2 is the door-jambs subkey and reads the default door layer; j
                    // = 3 is window jambs and reads the default window layer.
                    switch (j)
                    {
                        case 0:
                            layerTableRecord = layerTools.Methods.getLayer(defaultWallLayer);
                            break;
                        case 1:
                        case 2:
                            layerTableRecord = layerTools.Methods.getLayer(defaultDoorLayer);
                            break;
                        case 3:
                        case 4:
                            layerTableRecord = layerTools.Methods.getLayer(defaultWindowLayer);
                            break;
                        case 5:
                            layerTableRecord = layerTools.Methods.getLayer(defaultWindowGlassLayer);
                            break;
                        case 6:
                            layerTableRecord = layerTools.Methods.getLayer(defaultWindowSillLayer);
                            break;
                    }
                    // If the layer is not found, nothing is saved for that subkey and setLayerUC
                    // later falls back to its default name.
                    if (layerTableRecord != null)
                    {
                        saveLayerUC(regSubKeys[j], layerTableRecord.Name, layerTableRecord.Color.ColorMethod.ToString(), layerTableRecord.Color.ColorIndex.ToString(), layerTableRecord.Color.ColorValue.R.ToString(), layerTableRecord.Color.ColorValue.G.ToString(), layerTableRecord.Color.ColorValue.B.ToString(), "Continuous");

                    }
                    // Refreshed so layers includes the newly created defaults before any Load
                    // handler indexes into it.
                    layers = getAllLayers();
                }
            }
            // Runs after the seeding above, so the controls' Load handlers read the seeded
            // settings and the refreshed layer list.
            InitializeComponent();
            allUCs = new layerUC[7]
            {
                wallLinesUC,
                doorLinesUC,
                doorJambsUC,
                windowJambsUC,
                windowLinesUC,
                windowGlassUC,
                windowSillUC
            };
            for (int k = 0; k < allUCs.Count(); k++)
            {
                // Gives each control a reference back to this form.
                allUCs[k].parentForm = this;
            }
            Text = Commands.psSetLayersTitle;
        }

        private void wallLinesUC_Load(object sender, EventArgs e)
        {
            setLayerUC(wallLinesUC, sWall, sWall, defaultWallLayer);
        }

        private void doorLinesUC_Load(object sender, EventArgs e)
        {
            setLayerUC(doorLinesUC, sDoor, sDoor, defaultDoorLayer);
        }

        private void doorJambsUC_Load(object sender, EventArgs e)
        {
            // The label gets a space between the two words, while the subkey uses the joined
            // string without one.
            setLayerUC(doorJambsUC, string.Format("{0} {1}", sDoor, sJambs), doorJambs, defaultDoorLayer);
        }

        private void windowJambsUC_Load(object sender, EventArgs e)
        {
            setLayerUC(windowJambsUC, string.Format("{0} {1}", sWindow, sJambs), windowJambs, defaultWindowLayer);
        }

        private void windowLinesUC_Load(object sender, EventArgs e)
        {
            setLayerUC(windowLinesUC, sWindow, sWindow, defaultWindowLayer);
        }

        private void windowGlassUC_Load(object sender, EventArgs e)
        {
            setLayerUC(windowGlassUC, string.Format("{0} {1}", sWindow, sGlass), windowGlass, defaultWindowGlassLayer);
        }

        private void windowSillUC_Load(object sender, EventArgs e)
        {
            setLayerUC(windowSillUC, string.Format("{0} {1}", sWindow, sSill), windowSill, defaultWindowSillLayer);
        }

        private void btnCreateLayer_Click(object sender, EventArgs e)
        {
            LayerCreate layerCreate = new LayerCreate();
            Autodesk.AutoCAD.ApplicationServices.Application.ShowModalDialog(this, layerCreate);
            // Only when the create dialog reports apply is the layer list re-read and every combo
            // box refilled, keeping its current selection if that name still exists.
            if (layerCreate.apply)
            {
                layers = getAllLayers();
                for (int i = 0; i < allUCs.Count(); i++)
                {
                    string s = allUCs[i].cmbBxLayerName.Text;
                    loadSetLayerNames(allUCs[i].cmbBxLayerName, s);
                }
            }
        }

        private void btnCopyToAll_Click(object sender, EventArgs e)
        {
            // Opens copyToAllForm modally; this form does nothing with its result.
            Autodesk.AutoCAD.ApplicationServices.Application.ShowModalDialog(new copyToAllForm());
        }

        /// <summary>
        /// Reads the INI written by Export. The file name must equal dordeLinLayers.ini,
        /// compared without regard to case, or nothing is imported.
        /// </summary>
        private void btnImport_Click(object sender, EventArgs e)
        {
            string text = "dordeLinLayers.ini";
            Autodesk.AutoCAD.Windows.OpenFileDialog openFileDialog = new Autodesk.AutoCAD.Windows.OpenFileDialog(string.Format("Select {0} import file", text), text, "ini", "Export Architectural Layers", Autodesk.AutoCAD.Windows.OpenFileDialog.OpenFileDialogFlags.NoTestFileCreate);
            if (openFileDialog.ShowDialog() != DialogResult.OK)
            {
                return;
            }
            System.IO.FileInfo fileInfo = new System.IO.FileInfo(openFileDialog.Filename);
            if (fileInfo.Exists)
            {
                // The name check ignores case, so any casing of the expected file name is
                // accepted.
                if (fileInfo.Name.ToUpper() != text.ToUpper())
                {
                    MessageBox.Show(string.Format("The file selected was not {0} so the Import is being canceled.", text));
                    return;
                }
                IniFile iniFile = new IniFile(fileInfo.FullName);
                // Each control reads the INI section named by its regSubKey, the same sections
                // Export writes.
                foreach (layerUC layerUC in allUCs)
                {
                    setLayerName(layerUC, iniFile.GetString(layerUC.regSubKey, "layerName", defaultWallLayer));
                    // The layer is found by the position of the selected name in the unsorted name
                    // list, so that list and layers must be in the same order.
                    LayerTableRecord ltr = layers[Array.IndexOf(allLayerNames(), layerUC.cmbBxLayerName.Text)];
                    // Missing keys fall back to color method ByAci, index 1 and RGB 255, 0, 0;
                    // setColor may still prompt if the result differs from the layer's color.
                    setColor(layerUC, ltr, iniFile.GetString(layerUC.regSubKey, "colorMethod", Autodesk.AutoCAD.Colors.ColorMethod.ByAci.ToString()), iniFile.GetString(layerUC.regSubKey, "colorIndex", "1"), iniFile.GetString(layerUC.regSubKey, "colorR", "255"), iniFile.GetString(layerUC.regSubKey, "colorG", "0"), iniFile.GetString(layerUC.regSubKey, "colorB", "0"));
                    setLinetype(layerUC, iniFile.GetString(layerUC.regSubKey, "linetypeName", "Continuous"));
                }
            }
        }

        private void txtbtnExport_Click(object sender, EventArgs e)
        {
            Autodesk.AutoCAD.Windows.OpenFileDialog openFileDialog = new Autodesk.AutoCAD.Windows.OpenFileDialog(string.Format("Select folder to Export {0} file to", psLayerIO), psLayerIO, "ini", "Export Architectural Layers", Autodesk.AutoCAD.Windows.OpenFileDialog.OpenFileDialogFlags.DefaultIsFolder);
            if (openFileDialog.ShowDialog() != DialogResult.OK)
            {
                return;
            }
            // The chosen folder and the psLayerIO file name are joined with a backslash.
            string text = string.Format("{0}\\{1}", openFileDialog.Filename, psLayerIO);
            System.IO.FileInfo fileInfo = new System.IO.FileInfo(text);
            if (fileInfo.Exists)
            {
                // An existing file is deleted first, so the export always replaces it.
                fileInfo.Delete();
            }
            System.IO.StreamWriter streamWriter = new System.IO.StreamWriter(text);
            foreach (layerUC layerUC in allUCs)
            {
                // Writes one INI section per control with the keys Import reads; this reads clr
                // and ltr, so every control must have them set.
                streamWriter.WriteLine("[{0}]", layerUC.regSubKey);
                streamWriter.WriteLine("layerName={0}", layerUC.cmbBxLayerName.Text);
                streamWriter.WriteLine("colorMethod={0}", layerUC.clr.ColorMethod);
                streamWriter.WriteLine("colorIndex={0}", layerUC.clr.ColorIndex);
                streamWriter.WriteLine("colorR={0}", layerUC.clr.ColorValue.R);
                streamWriter.WriteLine("colorG={0}", layerUC.clr.ColorValue.G);
                streamWriter.WriteLine("colorB={0}", layerUC.clr.ColorValue.B);
                streamWriter.WriteLine("linetypeName={0}", layerUC.ltr.Name);
            }
            streamWriter.Close();
        }

        private void btnCancel_Click(object sender, EventArgs e)
        {
            Close();
        }

        private void btnApply_Click(object sender, EventArgs e)
        {
            // Setting apply before Close stops FormClosed from resetting the opening sizes.
            apply = true;
            // Each role is saved before its layer is updated; both read the control's clr and ltr.
            saveLayerUC(wallLinesUC, sWall);
            updateLayer(wallLinesUC);
            saveLayerUC(doorLinesUC, sDoor);
            updateLayer(doorLinesUC);
            saveLayerUC(doorJambsUC, string.Format("{0}{1}", sDoor, sJambs));
            updateLayer(doorJambsUC);
            saveLayerUC(windowJambsUC, string.Format("{0}{1}", sWindow, sJambs));
            updateLayer(windowJambsUC);
            saveLayerUC(windowLinesUC, sWindow);
            updateLayer(windowLinesUC);
            saveLayerUC(windowGlassUC, string.Format("{0}{1}", sWindow, sGlass));
            updateLayer(windowGlassUC);
            saveLayerUC(windowSillUC, string.Format("{0}{1}", sWindow, sSill));
            updateLayer(windowSillUC);
            Close();
        }

        private void LayersSetArchForm_FormClosed(object sender, FormClosedEventArgs e)
        {
            // Closing without OK zeroes OpeningDraw's door height and width.
            if (!apply)
            {
                Close();
                OpeningDraw.doorHeight = 0.0;
                OpeningDraw.doorWidth = 0.0;
            }
        }

        /// <summary>
        /// Binds a control to its subkey, then restores layer name, color and linetype in that
        /// order, since color and linetype are checked against the chosen layer.
        /// </summary>
        private void setLayerUC(layerUC uc, string lbl, string regSubKey, string defaultLyrName)
        {
            uc.regSubKey = regSubKey;
            uc.lblContent.Text = string.Format("{0} Lines", lbl);
            // A missing or empty saved name falls back to the role's default layer.
            string value = Common.Methods.readLast(regFolder, $"{regSubKey}LinesLayerName");
            if (value == "" || value == null)
            {
                value = defaultLyrName;
            }
            setLayerName(uc, value);
            // Re-read from the combo box, because loadSetLayerNames selects the first sorted name
            // when the saved one is not in the drawing.
            value = uc.cmbBxLayerName.Text;
            LayerTableRecord ltr = layers[Array.IndexOf(allLayerNames(), uc.cmbBxLayerName.Text)];
            // When an earlier control already settled this layer, its color is reused so two roles
            // on one layer show the same color.
            if (layerColorsResolved.Contains(value))
            {
                layerUC layerUC = findLayerNameUC(allUCs, value);
                if (layerUC != null && null != layerUC.clr)
                {
                    setColor(uc, ltr, layerUC.clr.ColorMethod.ToString(), layerUC.clr.ColorIndex.ToString(), layerUC.clr.ColorValue.R.ToString(), layerUC.clr.ColorValue.G.ToString(), layerUC.clr.ColorValue.B.ToString());
                }
            }
            else
            {
                // Any of these may be null when nothing was saved; setColor then keeps the
                // control's current color.
                string colorMethod = Common.Methods.readLast(regFolder, $"{regSubKey}LinesColorMethod");
                string colorIndex = Common.Methods.readLast(regFolder, $"{regSubKey}LinesColorIndex");
                string colorR = Common.Methods.readLast(regFolder, $"{regSubKey}LinesLayerColorR");
                string colorG = Common.Methods.readLast(regFolder, $"{regSubKey}LinesLayerColorG");
                string colorB = Common.Methods.readLast(regFolder, $"{regSubKey}LinesLayerColorB");
                setColor(uc, ltr, colorMethod, colorIndex, colorR, colorG, colorB);
            }
            // Records the layer name so later controls on the same layer take the reuse branch.
            if (!layerColorsResolved.Contains(value))
            {
                layerColorsResolved = (string[])Common.Methods.ResizeArray(layerColorsResolved, layerColorsResolved.Length + 1);
                layerColorsResolved[layerColorsResolved.Length - 1] = value;
            }
            // Same reuse rule as for color, applied to linetype.
            if (layerLinetypesResolved.Contains(value))
            {
                layerUC layerUC2 = findLayerNameUC(allUCs, value);
                if (layerUC2 != null && layerUC2.ltr != null)
                {
                    setLinetype(uc, ltr, layerUC2.ltr.Name);
                }
            }
            else
            {
                string linetypeName = Common.Methods.readLast(regFolder, $"{regSubKey}LinesLinetypeName");
                setLinetype(uc, ltr, linetypeName);
            }
            if (!layerLinetypesResolved.Contains(value))
            {
                layerLinetypesResolved = (string[])Common.Methods.ResizeArray(layerLinetypesResolved, layerLinetypesResolved.Length + 1);
                layerLinetypesResolved[layerLinetypesResolved.Length - 1] = value;
            }
        }

        private void setLayerName(layerUC uc, string layerName)
        {
            loadSetLayerNames(uc.cmbBxLayerName, layerName);
        }

        /// <summary>
        /// Builds uc.clr from the saved strings only when all five are present, then settles it
        /// against the layer's color: a difference prompts unless a previous prompt checked
        /// apply-to-all. OK keeps the saved color, Cancel takes the layer's. Example: if the first
        /// prompt is answered with OK and apply-to-all checked, both flags are true and every later
        /// difference keeps the saved color silently. If it is answered with Cancel,
        /// applyStandardColorToAll is false and later controls take the layer's color.
        /// </summary>
        public static void setColor(layerUC uc, LayerTableRecord ltr, string colorMethod, string colorIndex, string colorR, string colorG, string colorB)
        {
            if (colorMethod != null && colorIndex != null && colorR != null && colorG != null && colorB != null)
            {
                uc.clr = aCommon.Colors.createColor(colorMethod, colorIndex, colorR, colorG, colorB);
            }
            if (null != uc.clr)
            {
                if (ltr.Color != uc.clr && !applyColorResolutionToAll)
                {
                    chooseLayerColor layerColor = new chooseLayerColor(uc.cmbBxLayerName.Text, uc.clr, ltr.Color);
                    if (Autodesk.AutoCAD.ApplicationServices.Application.ShowModalDialog(uc.Parent, layerColor) != DialogResult.OK)
                    {
                        applyStandardColorToAll = false;
                        uc.clr = ltr.Color;
                    }
                    else
                    {
                        applyStandardColorToAll = true;
                    }
                    applyColorResolutionToAll = layerColor.chkBxApplyToAll.Checked;
                }
                else if (!applyStandardColorToAll)
                {
                    uc.clr = ltr.Color;
                }
            }
            else
            {
                // With no color at all, the control gets color index 1 by ACI.
                uc.clr = Autodesk.AutoCAD.Colors.Color.FromColorIndex(Autodesk.AutoCAD.Colors.ColorMethod.ByAci, 1);
            }
            if (null != uc.clr)
            {
                aFormControls.setButtonColorText(uc.btnColor, uc.clr);
            }
        }

        /// <summary>
        /// Sets the control's color with no layer comparison and no prompt; without all five
        /// strings it uses color index 1 by ACI.
        /// </summary>
        public static void setColor(layerUC uc, string colorMethod, string colorIndex, string colorR, string colorG, string colorB)
        {
            if (colorMethod != null && colorIndex != null && colorR != null && colorG != null && colorB != null)
            {
                uc.clr = aCommon.Colors.createColor(colorMethod, colorIndex, colorR, colorG, colorB);
            }
            else
            {
                uc.clr = Autodesk.AutoCAD.Colors.Color.FromColorIndex(Autodesk.AutoCAD.Colors.ColorMethod.ByAci, 1);
            }
            if (null != uc.clr)
            {
                aFormControls.setButtonColorText(uc.btnColor, uc.clr);
            }
        }

        /// <summary>
        /// Resolves uc.ltr against the layer's current linetype the same way setColor handles
        /// color. It compares by name with the requested linetype, prompts unless apply-to-all was
        /// checked earlier, and takes the layer's linetype on Cancel. With no linetype on the
        /// control, Continuous is used.
        /// </summary>
        public static void setLinetype(layerUC uc, LayerTableRecord ltr, string linetypeName)
        {
            if (linetypeName != null)
            {
                uc.ltr = aCommon.Linetypes.getLinetype(linetypeName, true);
            }
            if (uc.ltr != null && ltr != null)
            {
                LinetypeTableRecord linetype = aCommon.Linetypes.getLinetype(ltr.LinetypeObjectId);
                if (linetype.Name != linetypeName && !applyLinetypeResolutionToAll)
                {
                    chooseLayerLinetype layerLinetype = new chooseLayerLinetype(ltr.Name, uc.ltr, linetype);
                    if (Autodesk.AutoCAD.ApplicationServices.Application.ShowModalDialog(uc.Parent, layerLinetype) != DialogResult.OK)
                    {
                        uc.ltr = linetype;
                    }
                    applyLinetypeResolutionToAll = layerLinetype.chkBxApplyToAll.Checked;
                }
            }
            else if (uc.ltr == null)
            {
                uc.ltr = aCommon.Linetypes.getLinetype("Continuous");
            }
            if (uc.ltr != null)
            {
                aFormControls.setButtonLinetypeText(uc.btnLinetype, uc.ltr);
            }
        }

        /// <summary>
        /// Sets the linetype with no layer comparison or prompt, using Continuous when no name is
        /// given; Import uses this form.
        /// </summary>
        public static void setLinetype(layerUC uc, string linetypeName)
        {
            if (linetypeName != null)
            {
                uc.ltr = aCommon.Linetypes.getLinetype(linetypeName, true);
            }
            else
            {
                uc.ltr = aCommon.Linetypes.getLinetype("Continuous");
            }
            if (uc.ltr != null)
            {
                aFormControls.setButtonLinetypeText(uc.btnLinetype, uc.ltr);
            }
        }

        /// <summary>
        /// Saves the control's current state, so uc.clr and uc.ltr must both be set.
        /// </summary>
        private void saveLayerUC(layerUC uc, string regSubKey)
        {
            saveLayerUC(regSubKey, uc.cmbBxLayerName.Text, uc.clr.ColorMethod.ToString(), uc.clr.ColorIndex.ToString(), uc.clr.ColorValue.R.ToString(), uc.clr.ColorValue.G.ToString(), uc.clr.ColorValue.B.ToString(), uc.ltr.Name);
        }

        /// <summary>
        /// Writes the seven keys that setLayerUC reads back, each named by the subkey plus its
        /// suffix.
        /// </summary>
        private void saveLayerUC(string regSubKey, string layerName, string colorMethod, string colorIndex, string colorR, string colorG, string colorB, string linetypeName)
        {
            Common.Methods.saveLast(regFolder, $"{regSubKey}LinesLayerName", layerName);
            Common.Methods.saveLast(regFolder, $"{regSubKey}LinesColorMethod", colorMethod);
            Common.Methods.saveLast(regFolder, $"{regSubKey}LinesColorIndex", colorIndex);
            Common.Methods.saveLast(regFolder, $"{regSubKey}LinesLayerColorR", colorR);
            Common.Methods.saveLast(regFolder, $"{regSubKey}LinesLayerColorG", colorG);
            Common.Methods.saveLast(regFolder, $"{regSubKey}LinesLayerColorB", colorB);
            Common.Methods.saveLast(regFolder, $"{regSubKey}LinesLinetypeName", linetypeName);
        }

        /// <summary>
        /// Writes the control's color and linetype onto the selected layer; if the name is not a
        /// layer in the drawing, nothing changes.
        /// </summary>
        private void updateLayer(layerUC uc)
        {
            LayerTableRecord layerTableRecord = null;
            layerTableRecord = layerTools.Methods.getLayer(uc.cmbBxLayerName.Text);
            if (layerTableRecord != null)
            {
                Autodesk.AutoCAD.ApplicationServices.Document mdiActiveDocument = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument;
                // The document is locked because the database is modified from a dialog rather
                // than from inside a command.
                using (Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.LockDocument())
                using (Autodesk.AutoCAD.DatabaseServices.Transaction transaction = mdiActiveDocument.TransactionManager.StartTransaction())
                {
                    LayerTableRecord layerTableRecord2 = (LayerTableRecord)transaction.GetObject(layerTableRecord.ObjectId, OpenMode.ForWrite);
                    if (layerTableRecord2 != null)
                    {
                        layerTableRecord2.Color = uc.clr;
                        layerTableRecord2.LinetypeObjectId = uc.ltr.ObjectId;
                        // Only a committed transaction keeps the change; one disposed without
                        // Commit is rolled back.
                        transaction.Commit();
                    }
                }
            }
        }

        /// <summary>
        /// Returns the first control that shows this layer name and already has both a color and a
        /// linetype, or null.
        /// </summary>
        private layerUC findLayerNameUC(layerUC[] allUCs, string layerName)
        {
            for (int i = 0; i < allUCs.Length; i++)
            {
                if (allUCs[i] != null && allUCs[i].cmbBxLayerName.Text != "" && allUCs[i].cmbBxLayerName.Text == layerName && null != allUCs[i].clr && allUCs[i].ltr != null)
                {
                    return allUCs[i];
                }
            }
            return null;
        }

        private LayerTableRecord[] getAllLayers()
        {
            return layerTools.Methods.getAllLayers();
        }

        private string[] allLayerNames()
        {
            return layerTools.Methods.allLayerNames();
        }

        /// <summary>
        /// Fills the combo box with all layer names sorted, and selects layerName if present,
        /// otherwise the first sorted name.
        /// </summary>
        private void loadSetLayerNames(ComboBox cb, string layerName)
        {
            string[] array = allLayerNames();
            Array.Sort(array);
            int selectedIndex = 0;
            // Example: with layers "A", "B", "C" and layerName "B", index 1 is selected; with
            // layerName "X", empty or null, index 0 ("A") is selected.
            if (layerName != "" && layerName != null && array.Contains(layerName))
            {
                selectedIndex = Array.IndexOf(array, layerName);
            }
            cb.Items.Clear();
            cb.Items.AddRange(array);
            cb.SelectedIndex = selectedIndex;
        }
    }
}
