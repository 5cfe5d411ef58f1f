/*
 * Palette control for choosing a part number, either typed into the box or picked from a history
 * list kept in the registry under OemPn.regFolder, and passing it to the catalog reader's
 * SearchForParts. Place, Enter in the box, a double-click on the list and dragging an entry out of
 * the list each build a ManufactureInformation whose name is the part number and whose codes are
 * blank, then search. When the search fails, the box is reset and makeInsertion is cleared. On
 * success the history is reordered with the chosen number first and saved back. Static fields
 * carry the current part number and the dragged list between handlers and other classes.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.IO;

using Microsoft.Win32;

using psCommon;

using Common;
using EnterpriseManagerControl.v8;

using System.Windows.Forms;
using System.Linq;

namespace prideRa
{
    public class DragDropControl : UserControl
    {
        /// <summary>
        /// Last part number found by a drag; SortPartNumbers falls back to it while partNumber is
        /// null. Handlers that declare a local pn must write this field as DragDropControl.pn.
        /// </summary>
        public static string pn = "";

        /// <summary>
        /// Set to this control's list box when a drag starts and not cleared here, so from the
        /// first drag on, SortPartNumbers and DragLeave read the selected list text through it.
        /// </summary>
        public static ListBox partNumber;

        public static int intPartNumberSelectedIndex;

        public static int indexOfItem = 0;
        public static bool runFromDD = false;

        private Rectangle dragBoxFromMouseDown;

        /// <summary>
        /// Set at the start of each Place click and cleared whenever a search fails.
        /// </summary>
        public static bool makeInsertion = true;

        /// <summary>
        /// Toggle for txtPartNumber_Click: true means the next click deselects the text, false
        /// means it selects all of it.
        /// </summary>
        public bool isTextFocused;

        /// <summary>
        /// Set by every TextChanged, including text written by code, and cleared only after a
        /// failed search.
        /// </summary>
        public bool isTextChanged;

        public static string currentPN = "";

        private System.ComponentModel.IContainer components;
        private Button btnPlace;
        private Button btnClearList;
        private ListBox lstPartNumber;
        public TextBox txtPartNumber;

        public DragDropControl()
        {
            InitializeComponent();

            txtPartNumber.Click += new EventHandler(txtPartNumber_Click);
        }

        private void DragDropControl_Load(object sender, EventArgs e)
        {
            UpdatePartNumberTextBox();

            // Searches go through CatalogPaletteControl.catalogReaderControl1, so the catalog
            // palette is created here when needed and hidden at once, which gives a reader without
            // showing its window.
            if (CatalogPaletteControl.catalogReaderControl1 == null)
            {
                CatalogPalette.CreateCatalogPalette();
                CatalogPalette.psPaletteSet.Visible = false;
            }
        }

        public static void MfcInformationDataChanged(object sender, EventArgs args)
        {
            // The cast throws InvalidCastException if the event is raised with any other EventArgs
            // type.
            var manufactureInformation = (CatalogReaderControl.MfcInformationDataChangedEventArgs)args;
        }

        public void UpdatePartNumberTextBox()
        {
            // Methods.loadPartNumbers fills the list; the box is set only if that leaves an item
            // selected.
            Methods.loadPartNumbers(lstPartNumber);

            if (lstPartNumber.SelectedItem != null)
            {
                txtPartNumber.Text = lstPartNumber.SelectedItem.ToString();
            }
        }

        public void UpdatePartNumbersListBox()
        {
            string[] lastPartNumbers = Common.Methods.readLast50(OemPn.regFolder, "lstPartNumber");
            // An empty stored history leaves the current items as they are; selecting index 0 also
            // copies that item into the box through SelectedIndexChanged.
            if (lastPartNumbers.Length != 0)
            {
                lstPartNumber.Items.Clear();
                lstPartNumber.Items.AddRange(lastPartNumbers);
            }
            if (lstPartNumber.Items.Count > 0)
            {
                lstPartNumber.SelectedIndex = 0;
            }
        }

        public void SaveToRegFolder()
        {
            if (valid.str(lstPartNumber.Text.ToString()))
            {
                // One slot per list item, but at most 10 distinct entries are taken in list order
                // and unfilled slots stay null. Example: items A, B, A, C give A, B, C, null.
                string[] previousItems = new string[lstPartNumber.Items.Count];

                // Copy the current list of items into the array.
                int count = 0;
                foreach (string item in lstPartNumber.Items)
                {
                    // Check if the item already exists in the array
                    if (!previousItems.Contains(item))
                    {
                        previousItems[count] = item;
                        count++;
                    }

                    if (count == 10)
                    {
                        break;
                    }
                }

                // The selected text is passed separately from the collected history.
                Common.Methods.saveLast50(OemPn.regFolder, "lstPartNumber", lstPartNumber.Text.ToString(), previousItems);


            }
        }
        public void SortPartNumbers()
        {
            string[] lastPartNumbers = Common.Methods.readLast50(OemPn.regFolder, "lstPartNumber");
            List<string> sortedPn = new List<string>();
            // The head of the new order is the selected text of the dragged list once a drag has
            // happened, otherwise the static pn.
            if (partNumber == null)
            {
                sortedPn.Add(pn.ToString());
            }
            else
            {
                sortedPn.Add(partNumber.Text.ToString());
            }
            int i = 0;
            int j = 1;
            // Copies the stored history after the head, skipping an entry equal to the head.
            // Example: stored B, A, C with head A: B is added, A is passed over by the extra
            // increment, C is added, giving A, B, C.
            while (i < lastPartNumbers.Length)
            {
                if (sortedPn[0] == lastPartNumbers[i])
                {
                    i++;
                }
                if (i < lastPartNumbers.Length)
                {
                    sortedPn.Add(lastPartNumbers[i]);
                }
                i++;
                j++;
            }
            // The list is replaced only when a history existed, but the new order is saved in
            // every case, with the head as the current value.
            if (lastPartNumbers.Length != 0)
            {
                lstPartNumber.Items.Clear();
                lstPartNumber.Items.AddRange(sortedPn.ToArray());
            }

            Common.Methods.saveLast50(OemPn.regFolder, "lstPartNumber", sortedPn[0], sortedPn.ToArray());
        }

        public void lstPartNumber_SelectedIndexChanged(object sender, EventArgs e)
        {
            txtPartNumber.Text = lstPartNumber.SelectedItem.ToString();
            intPartNumberSelectedIndex = lstPartNumber.SelectedIndex;
        }

        public void txtPartNumber_Click(object sender, EventArgs e)
        {
            if (!isTextFocused)
            {
                txtPartNumber.SelectAll();
                isTextFocused = true;
            }
            else if (isTextFocused)
            {
                txtPartNumber.DeselectAll();
                isTextFocused = false;
            }
        }

        private void btnPlace_Click(object sender, EventArgs e)
        {
            makeInsertion = true;
            CatalogPaletteControl.catalogReaderControl1.MfcInformationDataChanged += MfcInformationDataChanged;
            ManufactureInformation pn = new ManufactureInformation();

            // TextChanged also fires when code fills the box, so this branch runs after list
            // selections too, not only after typing; it appends the box text as a new entry and
            // selects it before searching.
            if (isTextChanged)
            {
                if (!string.IsNullOrEmpty(txtPartNumber.Text))
                {
                    string toCB = DragDropControl.pn = txtPartNumber.Text.ToString();
                    lstPartNumber.Items.Add(toCB);
                    int newItemIndex = lstPartNumber.Items.Count - 1;
                    lstPartNumber.SetSelected(newItemIndex, true);

                    pn.Code = "";
                    pn.CatalogInfo.Code = "";
                    // The list's selected text at this point is the entry just added.
                    pn.PartInformation.Name = lstPartNumber.Text.ToString();

                    // History is saved before the search, so a part number that is then not found
                    // is already stored.
                    SaveToRegFolder();

                    insertPn.skipInserting = false;

                    // The second argument is true on every click and keyboard search and false
                    // only on the drag path.
                    if (!CatalogPaletteControl.catalogReaderControl1.SearchForParts(pn, true))
                    {
                        System.Windows.Forms.MessageBox.Show("Part is not found");
                        // On a miss the box is reloaded from the list and focused with the caret
                        // at the end, and makeInsertion stays false.
                        UpdatePartNumberTextBox();
                        txtPartNumber.Focus();
                        txtPartNumber.Select(txtPartNumber.Text.Length, 0);
                        isTextFocused = true;
                        isTextChanged = false;
                        makeInsertion = false;
                        return;
                    }

                    SortPartNumbers();
                }
            }
            else
            {
                // Same search as above, but on the selected list entry, with nothing added to the
                // list.
                pn.Code = "";
                pn.CatalogInfo.Code = "";
                pn.PartInformation.Name = lstPartNumber.Text.ToString();

                SaveToRegFolder();

                insertPn.skipInserting = false;

                if (!CatalogPaletteControl.catalogReaderControl1.SearchForParts(pn, true))
                {
                    System.Windows.Forms.MessageBox.Show("Part is not found");
                    UpdatePartNumberTextBox();
                    txtPartNumber.Focus();
                    txtPartNumber.Select(txtPartNumber.Text.Length, 0);
                    isTextFocused = true;
                    isTextChanged = false;
                    makeInsertion = false;
                    return;
                }
                UpdatePartNumberTextBox();
                SortPartNumbers();
            }

            // Reached after a successful search, and also when the box was changed but is empty;
            // an existing file at Methods.folderPath is deleted and the five Methods part fields
            // are blanked.
            if (System.IO.File.Exists(Methods.folderPath))
            {
                System.IO.File.Delete(Methods.folderPath);
                Methods.Symbol2D = "";
                Methods.Symbol3D = "";
                Methods.PartNumber = "";
                Methods.CatalogCode = "";
                Methods.EnterpriseCode = "";
            }
        }

        private void txtPartNumber_KeyDown(object sender, KeyEventArgs e)
        {
            // Enter in the box does exactly what a click on Place does.
            if (e.KeyCode == Keys.Return)
            {
                btnPlace_Click(this, new EventArgs());
            }
        }

        private void txtPartNumber_Enter(object sender, EventArgs e)
        {
            isTextFocused = true;
        }
        private void txtPartNumber_TextChanged(object sender, EventArgs e)
        {
            isTextChanged = true;
        }
        private void btnClearList_Click(object sender, EventArgs e)
        {
            txtPartNumber.Text = "";
            lstPartNumber.Items.Clear();
            lstPartNumber.Text = "";

            // The key is opened writable, or created under HKEY_CURRENT_USER if missing, before
            // the stored history subkeys are deleted.
            RegistryKey key = Registry.CurrentUser.OpenSubKey(OemPn.regFolder, true);
            if (key == null)
            {
                key = Registry.CurrentUser.CreateSubKey(OemPn.regFolder);
            }
            if (key != null)
            {
                Common.Methods.deleteRegistrySubKeys(key, "lstPartNumber");
            }

            txtPartNumber.Focus();
            txtPartNumber.Select(txtPartNumber.Text.Length, 0);
            isTextFocused = true;
        }

        private void lstPartNumbers_MouseDown(object sender, MouseEventArgs e)
        {
            if (lstPartNumber.Items.Count > 0)
            {
                // IndexFromPoint returns -1 (ListBox.NoMatches) on empty space below the last
                // item, so such a press starts no drag.
                indexOfItem = lstPartNumber.IndexFromPoint(e.X, e.Y);
                if (indexOfItem < 0)
                {
                    return;
                }
                if (indexOfItem >= 0 && indexOfItem < lstPartNumber.Items.Count)
                {
                    Invalidate();
                }
                lstPartNumber.SetSelected(indexOfItem, true);
                txtPartNumber.Text = lstPartNumber.Text.ToString();

                Size dragSize = SystemInformation.DragSize;

                // A rectangle of the system drag size centred on the press point; MouseMove starts
                // a drag only once the pointer leaves it. Example: a 4 by 4 drag size pressed at
                // (50, 20) spans (48, 18) to (52, 22).
                dragBoxFromMouseDown = new Rectangle(new Point(e.X - (dragSize.Width / 2), e.Y - (dragSize.Height / 2)), dragSize);

                isTextFocused = true;
            }
        }

        public void insertBlock()
        {
            // Nothing is inserted unless at least one symbol is known, and insertPn runs only with
            // both a part number and a catalog code; past this check the cursor part info is
            // switched on either way.
            if(string.IsNullOrEmpty(Methods.Symbol2D) && string.IsNullOrEmpty(Methods.Symbol3D))
            {
                System.Windows.Forms.MessageBox.Show("No symbol for this part" ,"Warning");
                return;
            }
            if (!string.IsNullOrEmpty(Methods.PartNumber) && !string.IsNullOrEmpty(Methods.CatalogCode))
            {
                insertPn.repeat = true;
                insertPn.skipInserting = false;
                insertPn.skipRotating = false;
                insertPn.hideBlock = false;
                insertPn.insertPnMethod(false);

                insertPn.SaveSnap();

            }
            psCursorPartInfo.psCursorInfoOn();
        }

        private void lstPartNumber_QueryContinueDrag(object sender, QueryContinueDragEventArgs e)
        {
            
        }

        private void lstPartNumber_DoubleClick(object sender, EventArgs e)
        {
            CatalogPaletteControl.catalogReaderControl1.MfcInformationDataChanged += MfcInformationDataChanged;
            ManufactureInformation pn = new ManufactureInformation();
            pn.Code = "";
            pn.CatalogInfo.Code = "";
            pn.PartInformation.Name = lstPartNumber.Text.ToString();

            SaveToRegFolder();

            insertPn.skipInserting = false;

            // A double-click runs the same search as Place on the selected entry.
            if (!CatalogPaletteControl.catalogReaderControl1.SearchForParts(pn, true))
            {
                MessageBox.Show("Part is not found");
                UpdatePartNumberTextBox();
                txtPartNumber.Focus();
                txtPartNumber.Select(txtPartNumber.Text.Length, 0);
                isTextFocused = true;
                isTextChanged = false;
                makeInsertion = false;
                return;
            }
            UpdatePartNumberTextBox();
            SortPartNumbers();
            runFromDD = false;
        }

        private void lstPartNumber_MouseMove(object sender, MouseEventArgs e)
        {
            if (e.Button == MouseButtons.Left)
            {
                // Rectangle.Empty means no press on an item has been recorded since the last
                // finished drag.
                if (dragBoxFromMouseDown != Rectangle.Empty && !dragBoxFromMouseDown.Contains(e.X, e.Y))
                {
                    partNumber = lstPartNumber;
                    // The ListBox itself is the drag data; DoDragDrop blocks until the drop ends,
                    // and DragLeave runs during it when the pointer leaves the list.
                    lstPartNumber.DoDragDrop(partNumber, DragDropEffects.Copy);
                }
            }
        }

        private void lstPartNumber_Leave(object sender, EventArgs e)
        {

        }

        private void lstPartNumber_DragOver(object sender, DragEventArgs e)
        {
            // Shows the copy cursor while the drag is over the list.
            e.Effect = DragDropEffects.Copy;
        }

        private void lstPartNumber_DragLeave(object sender, EventArgs e)
        {
            // Runs when a drag leaves the list, for example toward the drawing; an empty box means
            // no part was picked.
            if (txtPartNumber.Text != "")
            {
                CatalogPaletteControl.catalogReaderControl1.MfcInformationDataChanged += MfcInformationDataChanged;
                ManufactureInformation pn = new ManufactureInformation();
                // The text box updates, flags and sort below run on this instance, the control
                // shown in the palette.
                DragDropControl dragDropControl = this;
                // Marks the search as coming from a drag for the rest of this handler.
                runFromDD = true;
                pn.Code = "";
                pn.CatalogInfo.Code = "";
                pn.PartInformation.Name = (partNumber != null ? partNumber.Text.ToString() : "");

                insertPn.skipInserting = false;

                // Unlike the click paths, a miss here shows no message.
                if (!CatalogPaletteControl.catalogReaderControl1.SearchForParts(pn, false))
                {
                    dragDropControl.UpdatePartNumberTextBox();
                    dragDropControl.isTextFocused = true;
                    txtPartNumber.Focus();
                    txtPartNumber.Select(txtPartNumber.Text.Length, 0);
                    dragDropControl.isTextChanged = false;
                    makeInsertion = false;
                    return;
                }
                DragDropControl.pn = pn.PartInformation.Name;
                dragDropControl.UpdatePartNumberTextBox();
                dragDropControl.UpdatePartNumbersListBox();
                dragDropControl.SortPartNumbers();

                // Clearing the box keeps further mouse moves from starting another drag until the
                // next press on an item.
                dragBoxFromMouseDown = Rectangle.Empty;
                runFromDD = false;
            }
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Places the box at the top, the history list below it and the Clear List and Place
        /// buttons at the bottom, and wires every handler; AllowDrop on the list is what lets
        /// DragOver and DragLeave fire.
        /// </summary>
        public void InitializeComponent()
        {
            lstPartNumber = new ListBox();
            btnPlace = new Button();
            btnClearList = new Button();
            txtPartNumber = new TextBox();
            SuspendLayout();

            lstPartNumber.AllowDrop = true;
            lstPartNumber.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right;
            lstPartNumber.FormattingEnabled = true;
            lstPartNumber.ItemHeight = 16;
            lstPartNumber.Location = new Point(4, 36);
            lstPartNumber.Margin = new Padding(4);
            lstPartNumber.Name = "lstPartNumber";
            lstPartNumber.Size = new Size(215, 260);
            lstPartNumber.TabIndex = 0;
            lstPartNumber.DragOver += lstPartNumber_DragOver;
            lstPartNumber.DragLeave += lstPartNumber_DragLeave;
            lstPartNumber.QueryContinueDrag += lstPartNumber_QueryContinueDrag;
            lstPartNumber.DoubleClick += lstPartNumber_DoubleClick;
            lstPartNumber.Leave += lstPartNumber_Leave;
            lstPartNumber.MouseDown += lstPartNumbers_MouseDown;
            lstPartNumber.MouseMove += lstPartNumber_MouseMove;
            lstPartNumber.SelectedIndexChanged += lstPartNumber_SelectedIndexChanged;

            btnPlace.Anchor = AnchorStyles.Bottom | AnchorStyles.Left;
            btnPlace.Location = new Point(113, 309);
            btnPlace.Margin = new Padding(4);
            btnPlace.Name = "btnPlace";
            btnPlace.Size = new Size(96, 28);
            btnPlace.TabIndex = 3;
            btnPlace.Text = "Place";
            btnPlace.UseVisualStyleBackColor = true;
            btnPlace.Click += btnPlace_Click;

            btnClearList.Anchor = AnchorStyles.Bottom | AnchorStyles.Left;
            btnClearList.Location = new Point(4, 309);
            btnClearList.Margin = new Padding(4);
            btnClearList.Name = "btnClearList";
            btnClearList.Size = new Size(96, 28);
            btnClearList.TabIndex = 4;
            btnClearList.Text = "Clear List";
            btnClearList.UseVisualStyleBackColor = true;
            btnClearList.Click += btnClearList_Click;

            txtPartNumber.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
            txtPartNumber.Location = new Point(4, 4);
            txtPartNumber.Margin = new Padding(4);
            txtPartNumber.Name = "txtPartNumber";
            txtPartNumber.Size = new Size(215, 22);
            txtPartNumber.TabIndex = 6;
            txtPartNumber.TextChanged += txtPartNumber_TextChanged;
            txtPartNumber.Enter += txtPartNumber_Enter;
            txtPartNumber.KeyDown += txtPartNumber_KeyDown;

            AutoScaleDimensions = new SizeF(8F, 16F);
            AutoScaleMode = AutoScaleMode.Font;
            Controls.Add(txtPartNumber);
            Controls.Add(btnClearList);
            Controls.Add(btnPlace);
            Controls.Add(lstPartNumber);
            Margin = new Padding(4);
            Name = "DragDropControl";
            Size = new Size(225, 347);
            Load += DragDropControl_Load;

            ResumeLayout(false);
            PerformLayout();
        }
    }
}
