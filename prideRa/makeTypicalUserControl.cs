/*
 * A WinForms control hosted in AutoCAD that browses two folder trees of drawings, typicals and
 * specials, whose roots come from makeTypical.diProjectSymbolsTypicals and
 * makeTypical.diProjectSymbolsSpecials, and inserts a chosen drawing into the active document as a
 * block. Every tree node carries its full folder or file path in Tag. Folders are filled only when
 * expanded and are reset to a placeholder child when collapsed. Selecting a node runs
 * selectNodeAction, which enables the buttons that fit and fills the data panel from the drawing's
 * custom summary properties. saveLast records the last folder in the registry under
 * makeTypical.regFolder, and loadTreeView reads it back to reopen that folder. Place, drag and
 * double-click all lead to insertBlock, which repeats a move jig and a rotate jig until the user
 * cancels.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;

using Autodesk.AutoCAD.ApplicationServices;
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.EditorInput;
using Autodesk.AutoCAD.Geometry;
using Autodesk.AutoCAD.Internal;

using Common;
using aCommon;
using psCommon;

using prideRa.Properties;
using System.IO;
using System.Linq;

namespace prideRa {
    public partial class makeTypicalUserControl : UserControl {
        #region ready this class for static
        /// <summary>
        /// Static, so every instance of the control shares it. Load reads it from the "explode"
        /// value, the context menu toggles and saves it, and insertBlock checks it to decide
        /// whether each placed reference is exploded.
        /// </summary>
        public static bool explodeInsert = false;
        /// <summary>
        /// Read once, when the class is first used. It only gates the diagnostic pln output.
        /// </summary>
        private static bool dev = psCommon.registry.pmDebugMessagesValueGet();

        #endregion

        /// <summary>
        /// Fixed by the constructor and used only on Load, to choose whether the Specials root or
        /// the Typicals root is selected first.
        /// </summary>
        private bool _isSpecial;

        /// <summary>
        /// Set by MouseDown on a left press and read by ItemDrag. GetNodeAt returns null when the
        /// press misses every node, so after such a press this holds null rather than the initial
        /// empty node.
        /// </summary>
        private TreeNode leftClickedTN = new TreeNode();
        /// <summary>
        /// Set on a right press by both MouseDown and MouseClick. The delete and make-group menu
        /// handlers act on this node rather than on the selection.
        /// </summary>
        private TreeNode rightClickedTN = new TreeNode();

        /// <summary>
        /// isSpecail is kept until Load, where it picks the root node to select.
        /// </summary>
        public makeTypicalUserControl(bool isSpecail) {
            InitializeComponent();
            _isSpecial = isSpecail;
        }

        #region form events

        private void makeTypicalUserControl_Load(object sender, EventArgs e) {
            // The order of these two calls fixes the image indexes. Index 0 is given to folder
            // nodes and index 1 to drawing nodes in treeNodeAddDwgs, so a reorder would swap the
            // icons.
            this.trVwTypicals.ImageList.Images.Add(global::prideRa.Properties.Resources.shell32_4);
            this.trVwTypicals.ImageList.Images.Add(global::prideRa.Properties.Resources.acad_6);

            loadTreeView(_isSpecial);

            // Only a stored "1" turns exploding on. A missing value or any other string leaves it
            // off.
            explodeInsert = (Common.Methods.readLast(makeTypical.regFolder, "explode") == "1") ? true : false;
            if (dev) aCommon.Methods.pln($"\n explodeInsert = {explodeInsert}");

            // The designer sets this item Checked by default, so it is brought in line with the
            // stored value here.
            this.explodeTypicalOnInsertToolStripMenuItem.Checked = explodeInsert;
            // Sizes the data text boxes for the initial group box height. The splitter handler
            // calls the same method after each move.
            setDataControlHeightsAndLocation();


        }

        #region buttons

        /// <summary>
        ///  Wrapper
        /// </summary>
        private void btnMakeTypical_Click(object sender, EventArgs e) { makeTypicalButtonMethod(); }

        /// <summary>
        /// Wrapper
        /// </summary>
        private void btnPlaceTypical_Click(object sender, EventArgs e) { placeTypicalButtonMethod(); }

        #endregion

        #region context menu

        /// <summary>
        /// Deletes the right-clicked drawing after a Yes answer. FileInfo.Exists is false for a
        /// directory, so a right-clicked folder node is never deleted. Read-only files are also
        /// skipped without any message.
        /// </summary>
        private void deleteTypicalToolStripMenuItem_Click(object sender, EventArgs e) {
            if (rightClickedTN != null) {
                var tn = rightClickedTN;

                // The location is saved before deletion so that the reload below reopens the
                // folder that held the file.
                saveLast(tn.Tag.ToString());
                var cui = new System.IO.FileInfo(tn.Tag.ToString());

                if (cui.Exists && !cui.IsReadOnly)
                    if (MessageBox.Show(cui.Name, "Do you want to delete this file?", MessageBoxButtons.YesNo, MessageBoxIcon.Question) == DialogResult.Yes) {
                        // The tree is rebuilt only when a file was actually deleted.
                        cui.Delete();
                        loadTreeView();
                    }
            }
        }

        /// <summary>
        /// Opens the selected drawing as a new document. The false argument requests write access,
        /// which is why read-only files are not offered. A folder node does nothing, because
        /// FileInfo.Exists is false for a directory.
        /// </summary>
        private void editTypicalToolStripMenuItem_Click(object sender, EventArgs e) {
            if (this.trVwTypicals.SelectedNode == null) return;
            var dwg = new System.IO.FileInfo(this.trVwTypicals.SelectedNode.Tag.ToString());
            if (dwg.Exists && !dwg.IsReadOnly)
                Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.Open(dwg.FullName, false);

        }

        private void explodeTypicalOnInsertToolStripMenuItem_Click(object sender, EventArgs e) {
            // Flips the shared flag and stores it as "1" or "0", the same encoding that Load reads
            // back.
            if (explodeInsert) { explodeInsert = false; } else { explodeInsert = true; };
            Common.Methods.saveLast(makeTypical.regFolder, "explode", (explodeInsert ? "1" : "0"));

            if (explodeInsert) {
                this.explodeTypicalOnInsertToolStripMenuItem.Checked = true;
            } else {
                this.explodeTypicalOnInsertToolStripMenuItem.Checked = false;
            }

        }

        /// <summary>
        /// Hands the right-clicked node to the group dialog. The tree is reloaded whatever the
        /// dialog returns, so a folder the dialog created shows up.
        /// </summary>
        private void makeGroupToolStripMenuItem_Click(object sender, EventArgs e) {
            if (rightClickedTN != null) {
                var fNG = new makeTypicalNewGroup(rightClickedTN) {
                    StartPosition = FormStartPosition.CenterParent
                };

                Autodesk.AutoCAD.ApplicationServices.Application.ShowModalDialog(this, fNG, false);

                loadTreeView();
            }
        }

        private void makeTypicalToolStripMenuItem_Click(object sender, EventArgs e) {
            // Dispatches on the caption that MouseClick last wrote to this item. A caption
            // containing neither word does nothing.
            if (makeTypicalToolStripMenuItem.Text.Contains("Typical")) { makeTypicalButtonMethod(); return; }
            if (makeTypicalToolStripMenuItem.Text.Contains("Special")) { makeSpecialButtonMethod(); return; }
        }

        private void openFolderToolStripMenuItem_Click(object sender, EventArgs e) {
            string p = null;
            if (this.trVwTypicals.SelectedNode == null) return;
            // A Tag ending in "dwg" is treated as a drawing file and its parent directory is
            // opened. Any other Tag is taken as the folder itself.
            var t = this.trVwTypicals.SelectedNode.Tag.ToString();

            //check if file or folder
            if (t.Substring(t.Length - 3) == "dwg") {
                var fi = new System.IO.FileInfo(t);
                if (fi.Exists) { p = fi.Directory.ToString(); }
            } else {
                p = t;
            }

            if (p != null) {
                var di = new System.IO.DirectoryInfo(p);
                // On Unix the path is quoted for xdg-open. Elsewhere Explorer receives the folder
                // path. Nothing is started when the folder does not exist.
                if (di.Exists && Environment.OSVersion.Platform == PlatformID.Unix) System.Diagnostics.Process.Start("xdg-open", "\"" + di.FullName + "\"");
                else if (di.Exists) System.Diagnostics.Process.Start("explorer.exe", di.FullName);
            }
        }

        private void placeTypicalToolStripMenuItem_Click(object sender, EventArgs e) {
            placeTypicalButtonMethod();
        }

        /// <summary>
        /// The folder menu and the drawing menu each have their own Refresh item. Both rebuild the
        /// whole tree.
        /// </summary>
        private void refreshToolStripMenuItem_Click(object sender, EventArgs e) { loadTreeView(); }

        private void refreshToolStripMenuItemDwg_Click(object sender, EventArgs e) { loadTreeView(); }

        private void selectNewBaseToolStripMenuItem_Click(object sender, EventArgs e) {
            // Opens the folder browser at the current typicals base with the new-folder button
            // enabled. A confirmed choice replaces the typicals base.
            createGroupNewBaseFolder(makeTypical.diProjectSymbolsTypicals.FullName.ToString(), true);
        }

        #endregion

        #region tree view

        /// <summary>
        /// Nodes without a Tag, such as the placeholder children, are ignored. Every tagged
        /// selection updates the saved last folder.
        /// </summary>
        private void trVwTypicals_AfterSelect(object sender, TreeViewEventArgs e) {
            if (e.Node != null) {
                if (e.Node.Tag != null) {
                    saveLast(e.Node.Tag.ToString());
                    this.trVwTypicals.SelectedNode = e.Node;
                }
            }
        }

        /// <summary>
        /// Replaces the loaded children with one placeholder so the node keeps its expand glyph. As
        /// a result, each later expand reads the directory from disk again.
        /// </summary>
        private void trVwTypicals_BeforeCollapse(object sender, TreeViewCancelEventArgs e) {
            e.Node.Nodes.Clear();
            e.Node.Nodes.Add("*DUMMY*");
        }

        /// <summary>
        /// Discards the placeholder and rebuilds the children from disk. Subfolders come first,
        /// each with its own placeholder child, and the folder's drawings follow from
        /// treeNodeAddDwgs.
        /// </summary>
        private void trVwTypicals_BeforeExpand(object sender, TreeViewCancelEventArgs e) {
            e.Node.Nodes.Clear();
            DirectoryInfo di = new DirectoryInfo(e.Node.Tag.ToString());
            if (di.Exists) {
                DirectoryInfo[] folderArray = di.GetDirectories();
                for (int i = 0; i < folderArray.Length; i++) {
                    TreeNode tn = new TreeNode(folderArray[i].Name, 0, 0) {
                        Tag = folderArray[i].FullName
                    };

                    tn.Nodes.Add("*DUMMY*");
                    e.Node.Nodes.Add(tn);
                }
                treeNodeAddDwgs(e.Node, di);
            }
        }

        /// <summary>
        /// Starts a block insertion instead of a drag-and-drop. The path comes from leftClickedTN,
        /// the node under the last left press, and it must end in "dwg".
        /// </summary>
        private void trVwTypicals_ItemDrag(object sender, ItemDragEventArgs e) {
            var t = this.leftClickedTN.Tag.ToString();
            if (t.Substring(t.Length - 3) == "dwg") {
                var doc = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument;

                System.Drawing.Point dwgPosition = new System.Drawing.Point((int)doc.Window.DeviceIndependentLocation.X, (int)doc.Window.DeviceIndependentLocation.Y);
                System.Drawing.Size dwgsize = new System.Drawing.Size((int)doc.Window.DeviceIndependentSize.Width, (int)doc.Window.DeviceIndependentSize.Height);
                // The cursor is placed inside the drawing window, 1/20 of its width from the left
                // and 1/3 of its height from the top. For a window at (100, 50) sized 1200 by 900
                // this gives (160, 350).
                System.Drawing.Point cursorPosition = new System.Drawing.Point(dwgPosition.X + (dwgsize.Width / 20), dwgPosition.Y + (dwgsize.Height / 3));

                System.Windows.Forms.Cursor.Position = new System.Drawing.Point((int)cursorPosition.X, (int)cursorPosition.Y);
                Autodesk.AutoCAD.Internal.Utils.SetFocusToDwgView();

                var dwg = new System.IO.FileInfo(t);
                // The block name is the file name minus its four-character ".dwg" extension, so
                // "Pump.dwg" becomes block "Pump".
                if (dwg.Exists)
                    insertBlock(dwg.Name.Substring(0, dwg.Name.Length - 4), dwg.FullName);
            }
        }


        /// <summary>
        /// Picks the context menu for the right-clicked node before it opens. Node text ending in
        /// "dwg" (checked lower-cased) gets the drawing menu and anything else gets the folder
        /// menu. Any exception is shown in a message box.
        /// </summary>
        private void trVwTypicals_MouseClick(object sender, MouseEventArgs e) {
            try {
                if (e.Button == System.Windows.Forms.MouseButtons.Right) {
                    // Point the cursor at the node that was right-clicked.
                    rightClickedTN = this.trVwTypicals.GetNodeAt(e.X, e.Y);

                    if (rightClickedTN != null) {
                        var t = rightClickedTN.Text.ToLower();

                        // File or Folder context menu
                        if (t.Substring(t.Length - 3) == "dwg") {
                            this.trVwTypicals.ContextMenuStrip = contextMenuDwg;
                            // Only drawings whose direct parent is named exactly "Typicals" show
                            // the explode option. The caption of the make item is also set here,
                            // although that item sits in the folder menu.
                            if (rightClickedTN.Parent.Text == "Typicals") {
                                this.explodeTypicalOnInsertToolStripMenuItem.Visible = true;
                                makeTypicalToolStripMenuItem.Text = "Make Typical";
                            } else {
                                this.explodeTypicalOnInsertToolStripMenuItem.Visible = false;
                                makeTypicalToolStripMenuItem.Text = "Make Special";
                            }
                        } else {
                            this.trVwTypicals.ContextMenuStrip = contextMenuFolder;
                            // "Typicals" is tested before "Specials", on the node's text or its
                            // parent's text. A folder matching neither keeps the caption set by an
                            // earlier right-click.
                            if (rightClickedTN.Text.Contains("Typicals") || (rightClickedTN.Parent != null && rightClickedTN.Parent.Text.Contains("Typicals"))) {
                                makeTypicalToolStripMenuItem.Text = "Make Typical";
                            } else if (rightClickedTN.Text.Contains("Specials") || (rightClickedTN.Parent != null && rightClickedTN.Parent.Text.Contains("Specials"))) {
                                makeTypicalToolStripMenuItem.Text = "Make Special";
                            }
                        }
                    }
                }
            } catch (System.Exception ex) {
                System.Windows.Forms.MessageBox.Show(ex.ToString(), "Make Typicals");
            }
        }

        /// <summary>
        /// Runs before MouseClick. Setting SelectedNode here raises AfterSelect, so a right-click
        /// also changes the selection that the edit, open and update items act on.
        /// </summary>
        private void trVwTypicals_MouseDown(object sender, MouseEventArgs e) {
            if (e.Button == System.Windows.Forms.MouseButtons.Right) {
                // Point the cursor at the node that was right-clicked.
                rightClickedTN = this.trVwTypicals.GetNodeAt(e.X, e.Y);
                this.trVwTypicals.SelectedNode = rightClickedTN;
            } else if (e.Button == MouseButtons.Left) {
                leftClickedTN = this.trVwTypicals.GetNodeAt(e.X, e.Y);
                this.trVwTypicals.SelectedNode = leftClickedTN;
            }
        }

        private void trVwTypicals_NodeMouseClick(object sender, TreeNodeMouseClickEventArgs e) {
            // Refreshes the button states and the data panel for the clicked node.
            selectNodeAction(e.Node);
        }

        private void trVwTypicals_NodeMouseDoubleClick(object sender, TreeNodeMouseClickEventArgs e) {
            var tn = e.Node;
            // Only file nodes and subfolder nodes get a Name. The root nodes have none and are
            // skipped here, and Length > 4 keeps the extension strip in range.
            if (tn != null && Common.valid.str(tn.Name) && tn.Name.Length > 4 && tn.Tag != null) {
                insertBlock(tn.Name.Substring(0, tn.Name.Length - 4), tn.Tag.ToString());
            }
        }

        /// <summary>
        /// Queues a command-line insert of the form name=path, which redefines the block from the
        /// file. The "yes" line answers the redefine prompt and "(command)" ends the command before
        /// an insertion point is asked for. The lock covers only the queuing, because the command
        /// runs later.
        /// </summary>
        private void updateTypicalToolStripMenuItem_Click(object sender, EventArgs e) {
            var doc = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument;
            using (doc.LockDocument()) {
                var tn = this.trVwTypicals.SelectedNode;
                if (tn == null) return;
                string bName = tn.Text;
                // Strips the last four characters of the node text, so "Valve.dwg" becomes
                // "Valve".
                bName = bName.Substring(0, bName.Length - 4);

                doc.SendStringToExecute($"-insert \"{bName}={tn.Tag}\"\nyes\n(command)\n", true, false, false);
            }
        }

        #endregion


        #endregion

        /// <summary>
        /// Call for Make A Typical form with settings for the typicals.  This is not the form for the specials.
        /// </summary>
        private void makeTypicalButtonMethod() {
            makeTypicalForm fMT = new makeTypicalForm {
                StartPosition = FormStartPosition.CenterParent
            };

            string pathProjectSymbols = makeTypical.diProjectSymbolsTypicals.FullName;
            // A base path ending in ".dwg" (any case) that names an existing file is replaced by
            // that file's folder.
            if (pathProjectSymbols.Length > 4 && String.Compare(pathProjectSymbols.Substring(pathProjectSymbols.Length - 4), ".dwg", true) == 0) {
                var fPS = new System.IO.FileInfo(pathProjectSymbols);
                if (fPS.Exists) { pathProjectSymbols = fPS.Directory.FullName; }
            }

            var tn = this.trVwTypicals.SelectedNode;

            // No selection, or a selection of the root (matched by name), sends the base folder.
            // Any other node sends its own Tag, which can be a folder or a drawing file.
            if (tn == null || tn.Text == makeTypical.diProjectSymbolsTypicals.Name) {
                fMT.pathOfTypical = pathProjectSymbols;
            } else {
                fMT.pathOfTypical = tn.Tag.ToString();
            }

            if (tn != null && tn.Tag != null) saveLast(tn.Tag.ToString());
            // The tree is rebuilt only when the dialog returns OK.
            if (Autodesk.AutoCAD.ApplicationServices.Application.ShowModalDialog(this, fMT, false) == DialogResult.OK) {
                loadTreeView();
            }
        }

        /// <summary>
        /// Call for Make A Special form with settings for the specials.  This is not the form for the typicals.
        /// </summary>
        private void makeSpecialButtonMethod() {
            Special fMS = new Special {
                StartPosition = FormStartPosition.CenterParent
            };

            // Same path rules as makeTypicalButtonMethod, applied to the specials base folder.
            string pathProjectSymbols = makeTypical.diProjectSymbolsSpecials.FullName;
            if (pathProjectSymbols.Length > 4 && String.Compare(pathProjectSymbols.Substring(pathProjectSymbols.Length - 4), ".dwg", true) == 0) {
                var fPS = new System.IO.FileInfo(pathProjectSymbols);
                if (fPS.Exists) { pathProjectSymbols = fPS.Directory.FullName; }
            }

            var tn = this.trVwTypicals.SelectedNode;

            if (tn == null || tn.Text == makeTypical.diProjectSymbolsSpecials.Name) {
                fMS.pathOfSpecial = pathProjectSymbols;
            } else {
                fMS.pathOfSpecial = tn.Tag.ToString();
            }

            if (tn != null && tn.Tag != null) saveLast(tn.Tag.ToString());
            if (Autodesk.AutoCAD.ApplicationServices.Application.ShowModalDialog(this, fMS, false) == DialogResult.OK) {
                // Reloads with isSpecial set, so the Specials root is selected again afterwards.
                loadTreeView(true);
            }
        }

        /// <summary>
        /// Call for Place a Typical method, routine clicks on the target prog/file and mouse moves to the dwgView
        /// </summary>
        private void placeTypicalButtonMethod() {
            var doc = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument;

            System.Drawing.Point dwgPosition = new System.Drawing.Point((int)doc.Window.DeviceIndependentLocation.X, (int)doc.Window.DeviceIndependentLocation.Y);
            System.Drawing.Size dwgsize = new System.Drawing.Size((int)doc.Window.DeviceIndependentSize.Width, (int)doc.Window.DeviceIndependentSize.Height);
            // Same cursor placement as ItemDrag: 1/20 of the window width in from the left and 1/3
            // of the height down from the top.
            System.Drawing.Point cursorPosition = new System.Drawing.Point(dwgPosition.X + (dwgsize.Width / 20), dwgPosition.Y + (dwgsize.Height / 3));

            System.Windows.Forms.Cursor.Position = new System.Drawing.Point((int)cursorPosition.X, (int)cursorPosition.Y);
            Autodesk.AutoCAD.Internal.Utils.SetFocusToDwgView();

            var tn = this.trVwTypicals.SelectedNode;
            // Only nodes with a Name can be placed. Four characters are cut from the Name to form
            // the block name.
            if (tn != null && Common.valid.str(tn.Name))
                insertBlock(tn.Name.Substring(0, tn.Name.Length - 4), tn.Tag.ToString());
        }

        /// <summary>
        /// Gets a path to save data in then open the selected project folder, if a new folder is need it can be created from this form.
        /// </summary>
        private void createGroupNewBaseFolder(string baseFolder, bool newBaseFolder) {
            this.folderBrowserDialog.SelectedPath = baseFolder;
            this.folderBrowserDialog.ShowNewFolderButton = newBaseFolder;

            var drB = this.folderBrowserDialog.ShowDialog(this);

            // The base folder changes only when creation is allowed, the user confirms, and the
            // chosen directory exists. It is then saved under "baseFolder". The tree is reloaded
            // even after a cancel.
            if (newBaseFolder && drB == DialogResult.OK) {
                var di = new DirectoryInfo(this.folderBrowserDialog.SelectedPath);
                if (di.Exists) {
                    makeTypical.diProjectSymbolsTypicals = di;
                    Common.Methods.saveLast(makeTypical.regFolder, "baseFolder", makeTypical.diProjectSymbolsTypicals.FullName);
                }

            }
            loadTreeView();
        }

        #region TreeView methods

        /// <summary>
        /// Recursive search for a search string in the .Tag value, top level routine.
        /// </summary>
        /// <param name="searchForString">
        /// </param>
        /// <returns>
        /// Returns a treeNode, check if Tag is not null for a success.
        /// </returns>
        private TreeNode FindByTag(string searchForString) {
            // Searches only nodes already loaded, so folders must be expanded before their
            // descendants can be found. The match ignores case, because both sides are
            // upper-cased. Each top-level node is tested before its subtree. A miss returns an
            // empty TreeNode whose Tag is null and whose Text is empty, and loadTreeView relies on
            // that Text.
            TreeNode foundTreeNode = new TreeNode();
            foreach (TreeNode node in this.trVwTypicals.Nodes) {
                if (node.Tag != null && node.Tag.ToString().ToUpper() == searchForString.ToUpper()) {
                    return node;
                } else {
                    foundTreeNode = FindRecursiveTag(node, searchForString);
                    if (foundTreeNode.Tag != null && foundTreeNode.Tag.ToString().ToUpper() == searchForString.ToUpper()) {
                        return foundTreeNode;
                    }
                }
            }

            return foundTreeNode;
        }

        /// <summary>
        /// In a recursive loop, pass nodes found to do a search for the Tag property searchForString.
        /// </summary>
        /// <param name="treeNode">
        /// </param>
        /// <param name="searchForString">
        /// </param>
        /// <returns>
        /// Returns a treeNode, check if Tag is not null for a sucess.
        /// </returns>
        private TreeNode FindRecursiveTag(TreeNode treeNode, string searchForString) {
            // Depth-first search through the children. Each child is tested, then its whole
            // subtree, before the next sibling. A miss returns an empty node, as in FindByTag.
            TreeNode foundTreeNode = new TreeNode();
            foreach (TreeNode tn in treeNode.Nodes) {
                if (tn.Tag != null && tn.Tag.ToString().ToUpper() == searchForString.ToUpper()) {
                    return foundTreeNode = tn;
                }

                foundTreeNode = FindRecursiveTag(tn, searchForString);
                if (foundTreeNode.Tag != null && foundTreeNode.Tag.ToString().ToUpper() == searchForString.ToUpper()) {
                    return foundTreeNode;
                }
            }

            return foundTreeNode;
        }

        /// <summary>
        /// Retrieves the value of the custom property if it exists in the user defined collection.
        /// </summary>
        /// <param name="customPropertiesKeysAndValues">
        /// List of Key and Value strings. This is pre filled in by the Sumamry Information in the drawing file.
        /// </param>
        /// <param name="key">
        ///  The custom summary information we are looking for to display in the dialog box on the user control.
        /// </param>
        /// <returns>
        ///  Returns New "" blank on failure or the Value string if the key is found.
        /// </returns>
        private string getCustomProperty(Dictionary<string, string> customPropertiesKeysAndValues, string key) {
            // selectNodeAction lower-cases the keys when it builds the dictionary, so the key is
            // lower-cased here too. A setting of "Enterprise" finds a stored "enterprise". An
            // absent key yields "".
            var valueString = "";
            if (customPropertiesKeysAndValues.ContainsKey(key.ToLower())) {
                customPropertiesKeysAndValues.TryGetValue(key.ToLower(), out valueString);
            }
            return valueString;
        }

        /// <summary>
        /// Insert/Import makes changes to the document and the attributes need to be flushed and checked for the selected data shortage if there is none in the default file.
        /// </summary>
        /// <param name="blockName">
        /// </param>
        /// <param name="pathAndFilename">
        /// </param>
        private void insertBlock(string blockName, string pathAndFilename) {
            // Each pass of the loop places one copy in its own transaction. The pass loads the
            // block definition if needed, creates a reference at the origin, moves it with
            // BlockJig, then rotates it with RotateJig. Cancelling either jig ends the loop, so
            // the user keeps placing copies until a cancel.
            var doc = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument;
            Editor ed = doc.Editor;
            Database db = doc.Database;

            if (Common.valid.str(blockName)) {
                bool jig = true;

                while (jig) {
                    Database dwgDb;
                    BlockTable bt = null;
                    BlockReference br = null;
                    ObjectId brID = ObjectId.Null;
                    BlockTableRecord btr = null, msbtr = null;
                    Transaction tr;

                    using (doc.LockDocument())
                    using (tr = doc.TransactionManager.StartTransaction()) {
                        // Opened for write because db.Insert may add a new definition to this
                        // table.
                        bt = (BlockTable)tr.GetObject(db.BlockTableId, OpenMode.ForWrite);

                        // check or load block/inset block from pathAndFilename
                        if (!bt.Has(blockName))
                            using (dwgDb = new Database(false, true)) {
                                // The source drawing is read into a side database with no document
                                // attached, sharing the file for reading, and is then copied in as
                                // a definition named blockName.
                                dwgDb.ReadDwgFile(pathAndFilename, System.IO.FileShare.Read, true, null);
                                // load the drawing as block from the file
                                db.Insert(blockName, dwgDb, false);

                                if (!bt.Has(blockName)) {
                                    doc.Editor.WriteMessage("\nBlock not found.");
                                }
                            }

                        // CurrentSpaceId is whichever space is active, model or paper, so the
                        // reference goes where the user is working.
                        msbtr = (BlockTableRecord)tr.GetObject(db.CurrentSpaceId, OpenMode.ForWrite);

                        btr = (BlockTableRecord)tr.GetObject(bt[blockName], OpenMode.ForRead);

                        // validate the btr of the blockName, gets the node vectors
                        Vector3d[] nodalVectors = null;
                        if (Common.valid.str(blockName)) {
                            var br1 = (BlockTableRecord)tr.GetObject(bt[blockName], OpenMode.ForRead);
                            // The typical's base point (its block origin) lands on the picked point itself.
                            Vector3d br1CF = new Vector3d();

                            // The zero offset keeps the node vectors relative to the block origin.
                            // They are handed to BlockJig below.
                            nodalVectors = blockTools.Methods.getBlockReferenceNodeVectors(br1, tr, br1CF);
                        }

                        // The reference starts at the origin and is appended and registered before
                        // the jig, so the jig works on a database-resident entity that it can
                        // move.
                        br = new BlockReference(new Point3d(), btr.ObjectId);
                        msbtr.AppendEntity(br);
                        tr.AddNewlyCreatedDBObject(br, true);
                        brID = br.ObjectId;

                        // The attribute information built from the definition and the new
                        // reference is passed to the jig, together with the node vectors.
                        var attInfos = Methods.getDictionaryAttributeInformation(tr, btr, br);

                        // The SysVarCache lives for this using block, and its disposal runs
                        // however the block is left, including the cancel break below.
                        using (new SysVarCache()) {
                            insertPn.SetSnap();

                            BlockJig BJig = new BlockJig(tr, br, attInfos, nodalVectors);
                            // On cancel the temporary reference is erased but the transaction is
                            // still committed, so a definition loaded in this pass stays in the
                            // drawing. The break then leaves the while loop.
                            if (BJig.Run() != PromptStatus.OK) {
                                BJig.Cleanup();
                                br.Erase(true);
                                tr.Commit();
                                Methods.managePs2dPs3dLayers();
                                jig = false;
                                break;
                            }

                            BJig.Cleanup();
                            insertPn.ResetSnap();
                        }

                        if (br != null && br != null) {
                            // The reference is reopened by its id for reading. It is upgraded to
                            // write only if a rotation is confirmed.
                            DBObject dbObjTest = tr.GetObject(brID, OpenMode.ForRead);
                            Entity brEnt = dbObjTest as Entity;

                            // The rotation base point and, after the drag, the angle are read from
                            // insertPn rather than from the jig result.
                            Point3d attHookPoint = insertPn.rotationBasePoint;
                            double attHookAngle = 0.0;

                            if (brEnt != null) {
                                var attHookAxisDir = ed.CurrentUserCoordinateSystem;

                                RotateJig attHookJig = new RotateJig(brEnt, attHookPoint, attHookAngle, attHookAxisDir);

                                // When the drag is confirmed, the reference is rotated about the
                                // UCS Z axis through the base point by the angle minus the start
                                // angle of 0. An angle of π/2 gives a quarter turn
                                // counterclockwise. Cancelling the rotation ends the loop, and the
                                // positioned but unrotated reference is still committed.
                                if (ed.Drag(attHookJig).Status == PromptStatus.OK) {
                                    double ang = insertPn.rotationAngle;
                                    attHookJig.Cleanup();
                                    attHookJig.GetEntity().Dispose();

                                    Matrix3d transMat = Matrix3d.Rotation(ang - attHookAngle, attHookAxisDir.CoordinateSystem3d.Zaxis, attHookPoint);

                                    // TransformBy needs write access, and the entity was opened
                                    // for read above.
                                    brEnt.UpgradeOpen();
                                    brEnt.TransformBy(transMat);

                                    if (explodeInsert) {
                                        // The exploded parts are added to the owning space and the
                                        // reference itself is erased. The definition stays in the
                                        // block table.
                                        br.ExplodeToOwnerSpace();
                                        br.Erase(true);
                                    }

                                } else
                                    jig = false;
                            }
                        }

                        // Committing every pass keeps each placed copy, even when a later pass is
                        // cancelled.
                        tr.Commit();
                    }
                }
            }
        }

        /// <summary>
        /// Clear and fill the WinForms TreeView control items, add a click and drag and a image to indicate dwg file or folder.
        /// </summary>
        /// <param name="isSpecial">
        /// </param>
        private void loadTreeView(bool isSpecial = false) {
            // Nodes[0] is always the Typicals root. A Specials root exists at Nodes[1] only when
            // the specials directory exists.
            this.trVwTypicals.Nodes.Clear();

            TreeNode nodeTypical = new TreeNode(makeTypical.diProjectSymbolsTypicals.Name, 0, 0) {
                Tag = makeTypical.diProjectSymbolsTypicals.FullName
            };

            // The placeholder gives the root an expand glyph. The Expand call further down
            // replaces it with real content through BeforeExpand.
            nodeTypical.Nodes.Add("*DUMMY*");
            this.trVwTypicals.Nodes.Add(nodeTypical);


            string[] typicalSubFolderNames = Common.Directories.subFolderNames(makeTypical.diProjectSymbolsTypicals);
            if (dev) aCommon.Methods.pln($"\n typicalSubFolderNames.Length = {typicalSubFolderNames.Length}");

            // Load parent node
            for (int i = 0; i < typicalSubFolderNames.Length; i++) {
                // Each child path is the root path and the folder name joined with a backslash.
                // Names that do not resolve to an existing directory are skipped.
                DirectoryInfo di = new DirectoryInfo($"{makeTypical.diProjectSymbolsTypicals.FullName}\\{typicalSubFolderNames[i]}");
                if (di.Exists) {
                    // Each subfolder node gets an empty-text child that only shows the expand
                    // glyph. BeforeExpand clears it and loads the real children.
                    TreeNode tn = new TreeNode(di.Name, 0, 0) {
                        Name = di.Name,
                        Tag = di.FullName
                    };

                    // Load siblings and children on expand
                    tn.Nodes.Add("");

                    // Add 'root'
                    nodeTypical.Nodes.Add(tn);
                }
            }

            if (makeTypical.diProjectSymbolsSpecials.Exists) {
                // Specials

                TreeNode nodeSpecial = new TreeNode(makeTypical.diProjectSymbolsSpecials.Name, 0, 0) {
                    Tag = makeTypical.diProjectSymbolsSpecials.FullName
                };

                nodeSpecial.Nodes.Add("*DUMMY*");
                this.trVwTypicals.Nodes.Add(nodeSpecial);

                string[] specialSubFolderNames = Common.Directories.subFolderNames(makeTypical.diProjectSymbolsSpecials);
                if (dev) aCommon.Methods.pln($"\n SpecialSubFolderNames.Length = {specialSubFolderNames.Length}");

                // Load parent node
                for (int i = 0; i < specialSubFolderNames.Length; i++) {
                    DirectoryInfo di = new DirectoryInfo($"{makeTypical.diProjectSymbolsSpecials.FullName}\\{specialSubFolderNames[i]}");
                    if (di.Exists) {
                        TreeNode tn = new TreeNode(di.Name, 0, 0) {
                            Name = di.Name,
                            Tag = di.FullName
                        };

                        // Load siblings and children on expand
                        tn.Nodes.Add("");

                        // Add 'root'
                        nodeSpecial.Nodes.Add(tn);
                    }
                }
            }

            // Read before any selection below, because selectNodeAction calls saveLast on the
            // selected root and overwrites "lastFolder".
            var lastFolderPath = Common.Methods.readLast(makeTypical.regFolder, "lastFolder");

            if (isSpecial) {
                this.trVwTypicals.SelectedNode = this.trVwTypicals.Nodes[1];
            } else {
                this.trVwTypicals.SelectedNode = this.trVwTypicals.Nodes[0];
            }
            // Expanding raises BeforeExpand, which rebuilds the root's children from disk.
            this.trVwTypicals.SelectedNode.Expand();

            if (isSpecial) {
                selectNodeAction(this.trVwTypicals.Nodes[1]);
            } else {
                selectNodeAction(this.trVwTypicals.Nodes[0]);
            }

            // Last folder processing
            var rootPath = makeTypical.diProjectSymbolsTypicals.FullName.ToString();


            // Restores the saved folder when it lies under the typicals root. For
            // "<root>\Pumps\Small" the remainder splits into "", "Pumps" and "Small". The empty
            // part is skipped. "<root>\Pumps" is found and expanded, which loads its children, and
            // "<root>\Pumps\Small" matches the saved path, so it is expanded, selected and the
            // walk ends.
            if (Common.valid.str(lastFolderPath) && lastFolderPath.Contains(rootPath)) {
                string[] pathParts = lastFolderPath.Substring(rootPath.Length).Split('\\');
                var currentPath = makeTypical.diProjectSymbolsTypicals.FullName.ToString();

                if (lastFolderPath != null && lastFolderPath.Contains(rootPath)) {
                    TreeNode currentFolder;

                    // When the saved path equals the root (ignoring case), the remainder splits to
                    // a single empty part, so the walk below does nothing.
                    if (String.Compare(rootPath, lastFolderPath, true) != 0) {
                        currentFolder = this.trVwTypicals.Nodes[0];
                        currentFolder.Expand();
                    }

                    int i = 0;
                    bool exitLoop = true;
                    while (exitLoop) {
                        if (pathParts.Length <= i) {
                            exitLoop = false;
                        } else if (pathParts[i].Length > 0) {
                            currentPath = $"{currentPath}\\{pathParts[i]}";
                            currentFolder = FindByTag(currentPath);

                            // FindByTag returns a node with empty Text on a miss, which stops the
                            // walk at the first folder that is no longer loaded.
                            if (!Common.valid.str(currentFolder.Text)) {
                                exitLoop = false;
                            } else if (String.Compare(currentFolder.Tag.ToString(), lastFolderPath, true) == 0) {
                                exitLoop = false;
                                currentFolder.Expand();
                                this.trVwTypicals.SelectedNode = currentFolder;
                            } else if (currentFolder.Text == pathParts[i]) {
                                currentFolder.Expand();
                            }
                        }
                        i++;
                    }
                    return;
                } else {
                    this.trVwTypicals.SelectedNode = this.trVwTypicals.Nodes[0];
                }
            }
        }

        /// <summary>
        /// One or items are making a data request, this will be a save or store in the registry area associated with the application.
        /// </summary>
        /// <param name="value">
        /// </param>
        private void saveLast(string value) {
            // Turns a drawing path into its folder and keeps a folder path as is. Only paths that
            // exist on disk are written to "lastFolder". Values of four characters or fewer are
            // always treated as folders.
            string ext = null;
            string path = null;
            System.IO.FileInfo dwg = null;
            System.IO.DirectoryInfo folder = null;
            if (value.Length > 4) { ext = value.Substring(value.Length - 4); }

            if (Common.valid.str(ext) && String.Compare(ext, ".dwg", true) == 0) {
                dwg = new System.IO.FileInfo(value);
                if (dwg.Exists) { path = dwg.DirectoryName; }
            } else {
                folder = new System.IO.DirectoryInfo(value);
                if (folder.Exists) { path = folder.FullName; }
            }

            if (Common.valid.str(path)) Common.Methods.saveLast(makeTypical.regFolder, "lastFolder", path);
        }

        /// <summary>
        /// This routine contains the two methods to process a tree node in the makeTypical programCom.
        /// </summary>
        private void selectNodeAction(TreeNode tn) {
            // A Tag ending in "dwg" (any case) selects the drawing branch: only Place is enabled
            // and the panel is filled from the file's custom summary properties. Any other Tag
            // selects the folder branch, which picks the make button and clears the panel.
            if (tn.Tag != null) {
                var t = tn.Tag.ToString();

                // Display Data/Files if the extention if for a dwg.  Other wise pretends no files of interest!!!!!
                if (t.Substring(t.Length - 3).ToLower() == "dwg") {
                    this.btnMakeTypical.Enabled = false;
                    this.btnPlace.Enabled = true;
                    this.btnMakeSpecials.Enabled = false;

                    var di = new System.IO.FileInfo(t);
                    if (di.Exists) {
                        try {
                            using (var testDb = new Database(false, true)) {
                                // Opened for read with read-share, so the file can also be open
                                // elsewhere while its properties are read.
                                testDb.ReadDwgFile(di.FullName, FileOpenMode.OpenForReadAndReadShare, true, null);

                                if (testDb != null) {

                                    var result = testDb.SummaryInfo.CustomProperties;
                                    Dictionary<string, string> results = new Dictionary<string, string>();
                                    while (result.MoveNext()) {
                                        // Keys are lower-cased to match getCustomProperty. Any
                                        // exception here or below, including Add on two keys
                                        // differing only in case, is swallowed by the empty catch
                                        // and leaves the panel showing its earlier values.
                                        results.Add(result.Key.ToString().ToLower(), result.Value.ToString());
                                    }

                                    if (results != null) {

                                        // The property key names come from application settings,
                                        // so the displayed fields can be remapped without code
                                        // changes.
                                        var sDescription = Settings.Default.sDescription;
                                        var sEnterprise = Settings.Default.sEnterprise;
                                        var sManufacturer = Settings.Default.sManufacturer;
                                        var sCatalogName = Settings.Default.sCatalogName;
                                        var sProductLine = Settings.Default.sProductLine;
                                        var sQuantities = Settings.Default.sQuantities;

                                        var valueEnterprise = getCustomProperty(results, sEnterprise);
                                        var valueManufacturer = getCustomProperty(results, sManufacturer);
                                        var valueCatalogName = getCustomProperty(results, sCatalogName);
                                        var valueProductLine = getCustomProperty(results, sProductLine);
                                        var valueDescription = getCustomProperty(results, sDescription);
                                        var valueQuantities = getCustomProperty(results, sQuantities);

                                        // Enterprise falls back to Manufacturer when it is empty,
                                        // and the label is blanked when both are empty.
                                        if (Common.valid.str(valueEnterprise)) {
                                            this.lblEnterpriseValue.Text = valueEnterprise;
                                        } else if (Common.valid.str(valueManufacturer)) {
                                            this.lblEnterpriseValue.Text = valueManufacturer;
                                        } else {
                                            this.lblEnterpriseValue.Text = "";
                                        }

                                        // Catalog number
                                        if (Common.valid.str(valueCatalogName) || Common.valid.str(valueProductLine)) {
                                            string o;
                                            // CatalogName wins over ProductLine when both are
                                            // present.
                                            if (Common.valid.str(valueCatalogName)) {
                                                o = valueCatalogName;
                                            } else {
                                                o = valueProductLine;
                                            }

                                            // A multiline TextBox breaks lines only on "\r\n", so
                                            // bare "\n" separators are converted first.
                                            if (o.Contains('\n') && !o.Contains('\r')) {
                                                o = o.Replace("\n", "\r\n");
                                            }

                                            // More than two line breaks means four or more lines.
                                            // "A\r\nB\r\nC\r\nD" has three, so it gets a vertical
                                            // scrollbar.
                                            if (Common.Text.countStringOccurrences(o, "\r\n") > 2) {
                                                this.txtbxcatalogNames.ScrollBars = ScrollBars.Vertical;
                                            } else {
                                                this.txtbxcatalogNames.ScrollBars = ScrollBars.None;
                                            }

                                            this.txtbxcatalogNames.Text = o;
                                        } else {
                                            this.txtbxcatalogNames.Text = "";
                                        }

                                        // Description
                                        if (valueDescription != null) {
                                            this.lblDescriptionValue.Text = valueDescription;

                                        } else {
                                            this.lblDescriptionValue.Text = "";
                                        }

                                        // Quantities
                                        if (valueQuantities != null) {
                                            // Same line-break conversion and scrollbar rule as the
                                            // catalog names.
                                            if (valueQuantities.Contains('\n') && !valueQuantities.Contains('\r')) {
                                                valueQuantities = valueQuantities.Replace("\n", "\r\n");
                                            }
                                            if (Common.Text.countStringOccurrences(valueQuantities, "\r\n") > 2) {
                                                this.txtbxQuantities.ScrollBars = ScrollBars.Vertical;
                                            } else {
                                                this.txtbxQuantities.ScrollBars = ScrollBars.None;
                                            }

                                            this.txtbxQuantities.Text = valueQuantities;
                                        } else {
                                            this.txtbxQuantities.Text = "";
                                        }
                                    }

                                    testDb.Dispose();
                                }
                            }
                        } catch { }
                    }

                } else {
                    string tNcont = tn.Tag.ToString();
                    // "Typicals" is tested before "Specials" anywhere in the full path. A Tag
                    // containing neither leaves the three buttons as they were.
                    if (tNcont.Contains("Typicals")) {
                        this.btnMakeTypical.Enabled = true;
                        this.btnPlace.Enabled = false;
                        this.btnMakeSpecials.Enabled = false;
                    } else if (tNcont.Contains("Specials")) {
                        this.btnMakeSpecials.Enabled = true;
                        this.btnMakeTypical.Enabled = false;
                        this.btnPlace.Enabled = false;
                    }

                    // Records the folder as the last location, then clears every data field and
                    // hides the picture.
                    if (tn != null && tn.Tag != null) saveLast(tn.Tag.ToString());

                    // Selected Group of Drawings
                    this.lblEnterpriseValue.Text = "";
                    this.txtbxcatalogNames.Text = "";
                    this.lblDescriptionValue.Text = "";
                    this.txtbxQuantities.Text = "";
                    this.pictureBox.Image = null;
                    this.pictureBox.Hide();
                }
            }
        }

        /// <summary>
        /// Loads the dwg files of a folder as children of a treeView treenode
        /// </summary>
        /// <param name="tn">
        /// </param>
        /// <param name="diFolder">
        /// </param>
        private void treeNodeAddDwgs(TreeNode tn, DirectoryInfo diFolder) {
            // Drawing nodes use image 1 and carry the file name as Name, which the place and
            // double-click handlers cut down to the block name. A null parent adds the nodes at
            // the top level.
            foreach (FileInfo file in diFolder.GetFiles("*.dwg")) {
                TreeNode node = new TreeNode(file.Name, 1, 1) {
                    Name = file.Name,
                    Tag = file.FullName
                };

                if (tn == null) {
                    this.trVwTypicals.Nodes.Add(node);
                } else {
                    tn.Nodes.Add(node);
                }
            }
        }

        #endregion

        #region Data control layout

        /// <summary>
        /// Called when the splitter is moved
        /// </summary>
        private void splitter_SplitterMoved(object sender, SplitterEventArgs e) {
            setDataControlHeightsAndLocation();
        }

        /// <summary>
        /// Sets the txtbxcatalogNames hight, quanitiy controls hieght.  The attribute information area will be blank, white image box.
        /// </summary>
        private void setDataControlHeightsAndLocation() {
            // The space below the catalog label is split evenly between the two text boxes. Under
            // 250 pixels the picture is hidden and a 12-pixel margin is kept. Otherwise 170 pixels
            // go to the picture and the margin is 36.
            var height = this.grpBxData.Height - lblcatalogNames.Location.Y;
            int imagePictureValue = this.pictureBox.Height;
            int margint = 0;
            if (height < 250) {
                this.pictureBox.Visible = false;
                imagePictureValue = 0;
                margint = 12;
            } else {
                this.pictureBox.Visible = true;
                imagePictureValue = 170;
                margint = 36;
            }

            // The division is integer division, done before the conversion to double. With a group
            // box 196 high and the label at Y 71, the height is 125 and (125 - 0 - 12) / 2 gives
            // 56.
            double valueHeight = (height - imagePictureValue - margint) / 2;

            // Convert.ToInt16 throws if the value falls outside the short range.
            this.txtbxcatalogNames.Height = (int)(Convert.ToInt16(valueHeight));

            this.lblcatalogNames.Location = new System.Drawing.Point(this.lblcatalogNames.Location.X, txtbxcatalogNames.Location.Y);
            // The quantities label and box sit 4 pixels below the catalog box and take the same
            // height. The picture then goes 4 pixels below the quantities box.
            this.lblQuantities.Location = new System.Drawing.Point(this.lblQuantities.Location.X, txtbxcatalogNames.Location.Y + txtbxcatalogNames.Height + 4);
            this.txtbxQuantities.Location = new System.Drawing.Point(this.txtbxQuantities.Location.X, txtbxcatalogNames.Location.Y + txtbxcatalogNames.Height + 4);
            this.txtbxQuantities.Height = this.txtbxcatalogNames.Height;

            this.pictureBox.Location = new System.Drawing.Point(this.pictureBox.Location.X, txtbxQuantities.Location.Y + txtbxQuantities.Height + 4);

        }

        #endregion

        #region buttons

        /// <summary>
        /// Wrapper
        /// </summary>
        private void btnMakeSpecials_Click(object sender, EventArgs e) { makeSpecialButtonMethod(); }

        #endregion
    }
}
