using aCommon;
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.EditorInput;
using Autodesk.AutoCAD.Runtime;
using System;
using System.Linq;
using System.Windows.Forms;
using Application = Autodesk.AutoCAD.ApplicationServices.Application;


namespace layerTools
{
    public partial class listEntitiesOnLayerForm : Form
    {
        // Using the Core namespace from ApplicationServides assembly (AcMgd.dll) creates aliasing collisions with System components
        // I'm using the full namespace references to mitigate this.
        private static Autodesk.AutoCAD.ApplicationServices.Document acActiveDoc = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument;
        /// <summary>
        /// These static fields are set again each time a dialog is built, so they point at the
        /// document that is active when that dialog opens.
        /// </summary>
        private static Editor acActiveDocEd = acActiveDoc.Editor;
        private static Database acCurDb = acActiveDoc.Database;
        private string layerSelected;
        private bool xrefYesNo;
        private bool entityYesNo;
        private bool purgeYesNo;
        private bool loaded=false;
        private string listType;
        private ToolTip toolTipLayerList = new ToolTip();
        /// <summary>
        /// Layer names are read once, when the form is built. Every later rebuild of the list
        /// reuses this array instead of querying the drawing again.
        /// </summary>
        string[] layerNames = Methods.allLayerNames(true, null);
        public listEntitiesOnLayerForm()
        {
            acActiveDoc = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument;
            acActiveDocEd = acActiveDoc.Editor;
            acCurDb = acActiveDoc.Database;
            InitializeComponent();
        }
        private void listEntitiesOnLayerForm_Load(object sender, EventArgs e)
        {
            // Any stored value other than the two names, including a missing one, falls back to
            // Both.
            string strLT = Common.Methods.readLast(ListEntitiesOnLayer.regFolder, "listType");
            if (strLT == "rdBtnList")
            {
                rdBtnList.Checked = true;
            }
            else if (strLT == "rdBtnSummary")
            {
                rdBtnSummary.Checked = true;
            }
            else // This would be both or unknown
            {
                rdBtnBoth.Checked = true;
            }
            // default = include xref layers
            string xrefSetting = Common.Methods.readLast(ListEntitiesOnLayer.regFolder, "chkBxXrefLayers");
            if (xrefSetting != null && xrefSetting == "1")
            {
                this.xrefYesNo = true;
            }
            else
            {
                this.xrefYesNo = false;
            }
            this.chkBxXrefLayers.Checked = this.xrefYesNo;

            // The xref checkbox is disabled when the drawing has no xref layers. Its saved value
            // is still applied to it.
            if (Methods.isXrefLayers(this.layerNames)) 
            {
                this.chkBxXrefLayers.Enabled= true;
            }
            else
            {
                this.chkBxXrefLayers.Enabled = false;
            }

            // default = include entity count
            xrefSetting = Common.Methods.readLast(ListEntitiesOnLayer.regFolder, "chkBxEntityCount");
            if (xrefSetting != null && xrefSetting == "1")
            {
                this.entityYesNo = true;
            }
            else
            {
                this.entityYesNo = false;
            }
            this.chkBxEntityCount.Checked = this.entityYesNo;

            
            // default = Visibly isolate selected layer
            string layerOnBox = Common.Methods.readLast(ListEntitiesOnLayer.regFolder, "chkBxLayerOn");
            if (layerOnBox != null && layerOnBox == "1")
            {
                this.chkBxLayerOn.Checked = true;
            }

            // default = Purge after OK
            string purgeBox = Common.Methods.readLast(ListEntitiesOnLayer.regFolder, "chkBxPurge");
            if (purgeBox != null && purgeBox=="1")
            {
                this.chkBxPurge.Checked = true;
                this.purgeYesNo = true;
            }

            // default = Do nothing after
            string rdBtnNoA = Common.Methods.readLast(ListEntitiesOnLayer.regFolder, "rdBtnNothing");
            // These three blocks run in order and each clears the other two. If the saved values
            // disagree, the last key read that holds "1" wins, so Erase outranks Highlight, which
            // outranks Nothing. If none holds "1", the designer defaults stay.
            if (rdBtnNoA != null && rdBtnNoA == "1")
            {
                this.rdBtnErase.Checked = false;
                this.rdBtnHighlight.Checked = false;
                this.rdBtnNothing.Checked = true;
            }

            // default = Highlight entities
            string rdBtnHLA = Common.Methods.readLast(ListEntitiesOnLayer.regFolder, "rdBtnHighlight");
            if (rdBtnHLA != null && rdBtnHLA == "1")
            {
                this.rdBtnErase.Checked = false;
                this.rdBtnHighlight.Checked = true;
                this.rdBtnNothing.Checked = false;
            }

            // default = Erase entities
            string rdBtnELA = Common.Methods.readLast(ListEntitiesOnLayer.regFolder, "rdBtnErase");
            if (rdBtnELA != null && rdBtnELA == "1")
            {
                this.rdBtnErase.Checked = true;
                this.rdBtnHighlight.Checked = false;
                this.rdBtnNothing.Checked = false;
            }

            // The bool is in case we have an xref list and they toggle the checkbox.  
            //We don't want to re-query the dwg layer list because it's already there
            // in a string form - names with entity counts
            if (this.entityYesNo)
            {
                foreach (string oLine in Methods.namesPlusCounts(layerNames, this.xrefYesNo))
                {
                    lstBxLayers.Items.Add(oLine);
                }
            }
            else // Include just the layer names without entity count next to it
            {
                foreach (string oLine in layerNames)
                {
                    lstBxLayers.Items.Add(oLine);
                }  
            }

            // If Visibly isolate selected layer is 1 do that
            if (this.chkBxLayerOn.Checked)
            {
                Methods.layersAllDoIt(1, false, true); // one turns things on False, true (freeze) for false
            }


            // Load up previous list of selected items
            // Setting the list box checked items needs a string array to match strings
            string layersSelected = Common.Methods.readLast(ListEntitiesOnLayer.regFolder, "previousSelected");
            if (layersSelected == null)
            {
                // When nothing was saved before, layer "0" is preselected.
                layersSelected = "0";
            }
            string[] layersSelectedArray = Methods.commaStrToArray(layersSelected);

            // A name that is no longer in the drawing is skipped rather than selected.
            if (layersSelectedArray.Length > 0)
            {
                foreach (string layerName in layersSelectedArray)
                {
                    // The test uses the bare names in layerNames, because list items may carry
                    // count suffixes. The index found in layerNames only lines up with the list
                    // box because both were filled in the same order.
                    if (layerNames.Contains(layerName))
                    {
                        lstBxLayers.SetSelected(Array.IndexOf(layerNames, layerName), true);
                    }
                }
            }
        }

        // On selected layer change
        private void lstBxLayers_SelectedIndexChanged(object sender, EventArgs e)
        {

            if (this.chkBxLayerOn.Checked)
            {
                visibleLayers();
            }

            setTooltip();
        }
        // Open Merge Dialog
        private void lstBxLayers_DoubleClick(object sender, EventArgs e)
        {
            mergeAction();
        }

        // Add Xref Layers Changed value
        private void chkBxXrefLayers_CheckedChanged(object sender, EventArgs e)
        {
            // default = include xref layers
            if (this.loaded)
            {
                if (this.chkBxXrefLayers.Checked)
                {
                    this.xrefYesNo = true;
                }
                else
                {
                    this.xrefYesNo = false;
                }
                // The list is rebuilt from layerNames, so any selection made before the toggle is
                // lost.
                lstBxLayers.Items.Clear();
                if (this.chkBxEntityCount.Checked)
                {
                    foreach (string oLine in Methods.namesPlusCounts(layerNames, chkBxXrefLayers.Checked))
                    {
                        lstBxLayers.Items.Add(oLine);
                    }
                }
                else
                {
                    foreach (string oLine in layerNames)
                    {
                        lstBxLayers.Items.Add(oLine);
                    }
                }
            }
        }


        // Add Entity Count changed value
        private void chkBxEntityCount_CheckedChanged(object sender, EventArgs e)
        {
            if (this.loaded)
            {
                // The counts follow the xref checkbox as it is now, not the value stored in
                // xrefYesNo.
                lstBxLayers.Items.Clear();
                if (this.chkBxEntityCount.Checked)
                {
                    foreach (string oLine in Methods.namesPlusCounts(layerNames, chkBxXrefLayers.Checked))
                    {
                        lstBxLayers.Items.Add(oLine);
                    }
                }
                else
                {
                    foreach (string oLine in layerNames)
                    {
                        lstBxLayers.Items.Add(oLine);
                    }
                }
            }
        }


        // layer on change value
        private void chkBxLayerOn_CheckedChanged(object sender, EventArgs e)
        {
            if (this.loaded)
            {
                if (this.chkBxLayerOn.Checked)
                {
                    visibleLayers();
                }
                else
                {
                    Methods.layersAllDoIt(0, true, true); // one turns things on False, true (thaw) for false
                }
            }
        }

        // Purge change value
        private void chkBxPurge_CheckedChanged(object sender, EventArgs e)
        {
            if (this.loaded)
            {
                if (this.chkBxPurge.Checked)
                {
                    this.purgeYesNo = true;
                }
                else
                {
                    this.purgeYesNo = false;
                }
            }

        }


        // What happens when the dialog closes
        private void listEntitiesOnLayerForm_FormClosing(object sender, FormClosingEventArgs e)
        {
        }


        private void listEntitiesOnLayer_Shown(object sender, EventArgs e)
        {
            // Load sets several Checked properties, and each one fires its CheckedChanged handler.
            // Because loaded only turns true here, those handlers skip rebuilding the list and
            // toggling layers until the form is on screen.
            this.loaded = true;
        }


        // Change layer and purge button action
        private void btnMerge_Click(object sender, EventArgs e)
        {
            mergeAction();
        }

        // Ok button Action
        private void btnOK_Click(object sender, EventArgs e)
        {
            closeAndComplete();
        }

        // For OK button action - closes the tool
        private void closeAndComplete()
        {
            // save to registry
            saveSettingsToRegistry();

            // put the layers back how they were
            if (chkBxLayerOn.Checked)
            {
                Methods.layersAllDoIt(0, true, true);
            }

            // Which entity list to list first - selected, counts or all
            Methods.listEntsOnLyr(layerSelected, listType, rdBtnHighlight.Checked);

            // Erase the entities on the selected layers
            if (rdBtnErase.Checked)
            {
                foreach (string oLayer in lstBxLayers.SelectedItems)
                {
                    string layerNameRaw;
                    if (oLayer.Contains("("))
                    {
                        // The item text is cut two characters before the first "(", which drops
                        // the spacing and the count suffix that namesPlusCounts appends. Plain
                        // names have no "(" and are used as they are.
                        layerNameRaw = oLayer.Substring(0, oLayer.IndexOf("(") - 2);
                    }
                    else
                    {
                        layerNameRaw = oLayer;
                    }
                    try
                    {
                        SelectionFilter filter = new SelectionFilter(new TypedValue[] { new TypedValue((int)DxfCode.LayerName, layerNameRaw) });
                        PromptSelectionResult selRes = acActiveDocEd.SelectAll(filter);
                        // Any status other than OK, such as a layer with nothing on it, skips that
                        // layer silently.
                        if (selRes.Status == PromptStatus.OK)
                        {
                            ObjectId[] idArray = selRes.Value.GetObjectIds();
                            ObjectIdCollection acObjIdColl = new ObjectIdCollection();

                            Transaction tr = acCurDb.TransactionManager.StartTransaction();
                            using (tr)
                            {
                                try
                                {
                                    foreach (ObjectId id in idArray)
                                    {
                                        acObjIdColl.Add(id);
                                        // Each layer gets its own transaction, and Commit runs
                                        // only after every entity on that layer has been erased.
                                        // If any erase throws, the catch skips Commit, so none of
                                        // that layer's erasures are kept and the loop moves on to
                                        // the next layer.
                                        Entity ent = (Entity)tr.GetObject(id, OpenMode.ForWrite);
                                        ent.Erase(true);
                                     }
                                    tr.Commit();
                                }
                                catch (System.Exception ex)
                                {
                                    acActiveDocEd.WriteMessage(ex.Message);
                                }
                            }
                        }
                    }
                    catch (System.Exception ex)
                    {
                        acActiveDocEd.WriteMessage(ex.Message);
                    }
                }  
            }
            if (purgeYesNo)
            {
                aCommon.CommandLine.Purge();
            }
            // Close comes last, so listing, erasing and purging all finish before the form goes
            // away.
            this.Close();
        }

        private void saveSettingsToRegistry()
        {
            // Which list type?  
            if (this.rdBtnList.Checked)
            {
                listType = "rdBtnList";
            }
            else if (this.rdBtnSummary.Checked)
            {
                listType = "rdBtnSummary";
            }
            else
            {
                listType = "rdBtnBoth";
            }

            // Save everything that is saved when OK button is pressed
            Common.Methods.saveLast(ListEntitiesOnLayer.regFolder, "listType", listType);
            Common.Methods.saveLast(ListEntitiesOnLayer.regFolder, "chkBxXrefLayers", (chkBxXrefLayers.Checked ? "1" : "0"));
            Common.Methods.saveLast(ListEntitiesOnLayer.regFolder, "chkBxLayerOn", (chkBxLayerOn.Checked ? "1" : "0"));
            Common.Methods.saveLast(ListEntitiesOnLayer.regFolder, "chkBxPurge", (chkBxPurge.Checked ? "1" : "0"));

            // Exactly one of the three keys is written as "1", which matches the order the Load
            // handler checks them in.
            if (this.rdBtnNothing.Checked)
            {
                Common.Methods.saveLast(ListEntitiesOnLayer.regFolder, "rdBtnErase", "0");
                Common.Methods.saveLast(ListEntitiesOnLayer.regFolder, "rdBtnHighlight", "0");
                Common.Methods.saveLast(ListEntitiesOnLayer.regFolder, "rdBtnNothing", "1");
            } else if (this.rdBtnHighlight.Checked)
            {
                Common.Methods.saveLast(ListEntitiesOnLayer.regFolder, "rdBtnErase", "0");
                Common.Methods.saveLast(ListEntitiesOnLayer.regFolder, "rdBtnHighlight", "1");
                Common.Methods.saveLast(ListEntitiesOnLayer.regFolder, "rdBtnNothing", "0");
            }
            else if (this.rdBtnErase.Checked)
            {
                Common.Methods.saveLast(ListEntitiesOnLayer.regFolder, "rdBtnErase", "1");
                Common.Methods.saveLast(ListEntitiesOnLayer.regFolder, "rdBtnHighlight", "0");
                Common.Methods.saveLast(ListEntitiesOnLayer.regFolder, "rdBtnNothing", "0");
            }

            // to restore the box next time
            // have to cut off the counts if present
            layerSelected = getStringOfSelected();
            // We save this regardless and if there are no layers selected we'll false select
            Common.Methods.saveLast(ListEntitiesOnLayer.regFolder, "previousSelected", layerSelected);
        }

        private string getStringOfSelected()
        {
            string thisOutput = "";
            int ctr = 0;
            // Selected names are joined with commas and no trailing comma. For example, "A" and
            // "B" give "A,B", and no selection gives "".
            foreach (string oLayer in lstBxLayers.SelectedItems)
            {
                string layerNameOnly;
                if (oLayer.Contains("("))
                {
                    layerNameOnly = oLayer.Substring(0, oLayer.IndexOf("(") - 2);
                }
                else
                {
                    layerNameOnly = oLayer;
                }
                thisOutput = thisOutput + layerNameOnly;
                if (ctr < lstBxLayers.SelectedItems.Count - 1)
                {
                    thisOutput = thisOutput + ",";
                }
                ctr += 1;
            }
            return thisOutput;
        }
        // for layer & entity manipulation
        private void mergeAction()
        {
            // Get string selected
            string allSelected = getStringOfSelected();

            // I could pass more Data to initialize the dialog, but we need the location and size 
            // to carry through the iterations of this form which I'm not using the settings options
            mergeLayerDialog mergeDialog = new mergeLayerDialog(this.Size, this.Location, this.chkBxEntityCount.Checked, allSelected, this.xrefYesNo);

            // Text holds the first selected item, with its count suffix if one is shown. Only this
            // item is compared after the merge, even when several are selected.
            string layerSelected = lstBxLayers.Text; // the whole name and count number

            string oldLayerName = null;
            if (layerSelected.Contains("("))
            {
                oldLayerName = layerSelected.Substring(0, layerSelected.IndexOf("(") - 2);
            }
            else
            {
                oldLayerName = layerSelected;
            }

            // opens dialog from which you can merge the entity on selected layer to another layer.
            mergeDialog.StartPosition = FormStartPosition.CenterParent;


            if (Application.ShowModalDialog(this, mergeDialog, false) == DialogResult.OK) // this is modal;so it stops here until cleared
            {
                // Update layer list with new layer set
                if (chkBxEntityCount.Checked)
                {
                    mergeActionUpdateLyrList(Methods.namesPlusCounts(layerNames, xrefYesNo), oldLayerName, layerSelected);
                }
                else 
                {
                    mergeActionUpdateLyrList(layerNames, oldLayerName, layerSelected);
                }
            }
        }

        /// <summary>
        /// The layerNames parameter hides the field of the same name. It holds whichever array the
        /// caller passed in, with or without counts.
        /// </summary>
        private void mergeActionUpdateLyrList(string[] layerNames, string layerName, string lyrSelected)
        {
            bool filterIntegrity = true;

            foreach (string strMtch in layerNames)
            {
                // Only the first entry that begins with the old name decides the outcome. Its
                // suffix is compared with the suffix the item had before the merge.
                if (strMtch.Length > layerName.Length
                    && strMtch.Substring(0, layerName.Length) == layerName)
                {
                    // Catch entity count in layer name
                    // Layer X (5,4...) has 5 in layers, but 4 were merged to another
                    // That was potentially a problem
                    if (strMtch.Substring(layerName.Length) == lyrSelected.Substring(layerName.Length))
                    {
                        filterIntegrity = true;
                        break;
                    }
                    else
                    {
                        filterIntegrity = false;
                        break;
                    }
                }
            }
            // Takes care of the problem when the dXf filter will return a layer that contains the real
            // Layer name.  Layer 1 and Layer 10 test positive for "Layer 1"
            // This is a more sophisticated string filter
            if (filterIntegrity == false)
            {
                lstBxLayers.Items.Clear();
                foreach (string strB in layerNames)
                {
                    lstBxLayers.Items.Add(strB);
                }
            }
        }

        private void visibleLayers()
        {
            // Layer set

            Autodesk.AutoCAD.ApplicationServices.Document doc = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument;

            // first layer all thawed, on
            Methods.layersAllDoIt(1, false, false);

            //Make set not frozen, safer here, can't set current layer off
            Methods.turnCurrentLayerOff();

            // Loop layer list
            int entCount = 0;
            foreach (string oLayer in lstBxLayers.SelectedItems)
            {
                layerSelected = oLayer;
                string layerNameRaw;
                // Check if has entity count, if so get rid of the count number
                if (layerSelected.Contains("("))
                {
                    layerNameRaw = layerSelected.Substring(0, layerSelected.IndexOf("(") - 2);
                    // The count is taken from 11 characters past the first "(" up to the first
                    // ",". Convert.ToInt32 throws if that span is not a plain number.
                    int entCnt = layerSelected.IndexOf("(") + 11;
                    int entCntEnd = layerSelected.IndexOf(",");
                    entCount = Convert.ToInt32(layerSelected.Substring(entCnt, entCntEnd - entCnt));
                }
                else
                {
                    layerNameRaw = layerSelected;
                }

                // Layer on all selected
                Methods.layerOn(layerNameRaw);
            }

            // entCount keeps the count of the last selected item that had one. Merge is enabled
            // only when that count is above zero, and it stays off whenever counts are not shown.
            if (entCount > 0)
            {
                btnMerge.Enabled = true;
            }
            else
            {
                btnMerge.Enabled = false;
            }

            // Regen is skipped while the form is still loading. Load calls this indirectly through
            // SetSelected.
            if (this.loaded)
            {
                doc.Editor.Regen();
            }
        }

        // Build list of blocks that have this layer

        private void setTooltip()
        {
            // The tooltip is cleared first, so a layer with no blocks does not keep the previous
            // layer's text.
            toolTipLayerList.SetToolTip(lstBxLayers, "");

            string layeropen;
            string[] blocksWithLayerArray = { };
            string layerNameRaw = null;
            if (lstBxLayers.Text.Contains("("))
            {
                layeropen = lstBxLayers.Text;
                layerNameRaw = layeropen.Substring(0, layeropen.IndexOf("(") - 2);
                blocksWithLayerArray = Methods.listBlocksWithThisLayer(layerNameRaw);
            }
            else
            {             
                layerNameRaw = lstBxLayers.Text;
                blocksWithLayerArray = Methods.listBlocksWithThisLayer(lstBxLayers.Text);
            }

            // The tooltip is set only when at least one block uses the layer.
            if (layerNameRaw != null && blocksWithLayerArray != null && blocksWithLayerArray.Length > 0)
            {
                string tooltipZero = String.Format("Blocks with layer {0}\n{1}", layerNameRaw
                    , blocksWithLayerArray.First());
                if (blocksWithLayerArray.Length > 1)
                {
                    // This copies every element after the first. For example, with 3 blocks it
                    // sets otherBlocks[0] from index 1 and otherBlocks[1] from index 2, and the
                    // loop stops once i reaches 2.
                    int i = 0;
                    string[] otherBlocks = new string[blocksWithLayerArray.Length - 1];
                    do
                    {
                        otherBlocks[i] = blocksWithLayerArray[++i];
                    } while (i < blocksWithLayerArray.Length - 1);
                    foreach (string oBlock in otherBlocks)
                    {
                        tooltipZero = tooltipZero + "\n" + oBlock;
                    }
                }
                toolTipLayerList.SetToolTip(lstBxLayers, tooltipZero);
            }
        }
    }
}
