namespace prideRa
{
    partial class DisplayXData
    {
        private System.ComponentModel.IContainer components = null;

        private System.Windows.Forms.Button btnSave;
        private System.Windows.Forms.DataGridView dataGridView1;
        private System.Windows.Forms.BindingSource xDataTableBindingSource;
        private System.Windows.Forms.DataGridViewTextBoxColumn iDDataGridViewTextBoxColumn;
        private System.Windows.Forms.DataGridViewTextBoxColumn dBLOCKNAMEDataGridViewTextBoxColumn;
        private System.Windows.Forms.DataGridViewTextBoxColumn dBLOCKNAMEDataGridViewTextBoxColumn1;
        private System.Windows.Forms.DataGridViewTextBoxColumn pARTNUMDataGridViewTextBoxColumn;
        private System.Windows.Forms.DataGridViewTextBoxColumn oPTIONSDataGridViewTextBoxColumn;
        private System.Windows.Forms.DataGridViewTextBoxColumn iTEXTDataGridViewTextBoxColumn;
        private System.Windows.Forms.DataGridViewTextBoxColumn iTEXT2DataGridViewTextBoxColumn;
        private System.Windows.Forms.DataGridViewTextBoxColumn iTEXT3DataGridViewTextBoxColumn;
        private System.Windows.Forms.DataGridViewTextBoxColumn iTEXT4DataGridViewTextBoxColumn;
        private System.Windows.Forms.DataGridViewTextBoxColumn iTEXT5DataGridViewTextBoxColumn;
        private System.Windows.Forms.DataGridViewTextBoxColumn iTEXT6DataGridViewTextBoxColumn;
        private System.Windows.Forms.DataGridViewTextBoxColumn dEFAULTBLOCKHEIGHTDataGridViewTextBoxColumn;
        private System.Windows.Forms.DataGridViewTextBoxColumn cONN1DataGridViewTextBoxColumn;
        private System.Windows.Forms.DataGridViewTextBoxColumn cONN2DataGridViewTextBoxColumn;
        private System.Windows.Forms.DataGridViewTextBoxColumn cONN3DataGridViewTextBoxColumn;
        private System.Windows.Forms.DataGridViewTextBoxColumn cONN4DataGridViewTextBoxColumn;
        private System.Windows.Forms.DataGridViewTextBoxColumn pARTDESCRIPDataGridViewTextBoxColumn;
        private System.Windows.Forms.DataGridViewTextBoxColumn eXTENDEDPARTDESCRIPDataGridViewTextBoxColumn;
        private System.Windows.Forms.DataGridViewTextBoxColumn eXPANDEDDESCRIPDataGridViewTextBoxColumn;
        private System.Windows.Forms.DataGridViewTextBoxColumn eNTERPRISECODEDataGridViewTextBoxColumn;
        private System.Windows.Forms.DataGridViewTextBoxColumn cATALOGCODEDataGridViewTextBoxColumn;
        private System.Windows.Forms.DataGridViewTextBoxColumn eNTERPRISEDESCRIPDataGridViewTextBoxColumn;
        private System.Windows.Forms.DataGridViewTextBoxColumn qUANTITYDataGridViewTextBoxColumn;
        private System.Windows.Forms.DataGridViewTextBoxColumn wEIGHTDataGridViewTextBoxColumn;
        private System.Windows.Forms.DataGridViewTextBoxColumn vOLUMEDataGridViewTextBoxColumn;
        private System.Windows.Forms.DataGridViewTextBoxColumn lISTPRICEDataGridViewTextBoxColumn;
        private System.Windows.Forms.DataGridViewTextBoxColumn mODELDESCRIPDataGridViewTextBoxColumn;
        private System.Windows.Forms.DataGridViewTextBoxColumn pRICEZONEDataGridViewTextBoxColumn;
        private System.Windows.Forms.DataGridViewTextBoxColumn iMAGEFILENAMEDataGridViewTextBoxColumn;
        private System.Windows.Forms.DataGridViewTextBoxColumn pARTCLASSIFICATIONDataGridViewTextBoxColumn;
        private System.Windows.Forms.DataGridViewTextBoxColumn gENERICCODEDataGridViewTextBoxColumn;
        private System.Windows.Forms.DataGridViewTextBoxColumn tABLEOFCONTENTSINDEXDataGridViewTextBoxColumn;
        private System.Windows.Forms.Button btnClose;

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code

        /// <summary>
        /// Required method for Designer support - do not modify this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            this.btnSave = new System.Windows.Forms.Button();
            this.dataGridView1 = new System.Windows.Forms.DataGridView();
            this.xDataTableBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.btnClose = new System.Windows.Forms.Button();
            ((System.ComponentModel.ISupportInitialize)(this.dataGridView1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.xDataTableBindingSource)).BeginInit();
            this.SuspendLayout();
            // 
            // btnSave
            // 
            this.btnSave.Location = new System.Drawing.Point(2213, 489);
            this.btnSave.Margin = new System.Windows.Forms.Padding(6, 6, 6, 6);
            this.btnSave.Name = "btnSave";
            this.btnSave.Size = new System.Drawing.Size(189, 42);
            this.btnSave.TabIndex = 1;
            this.btnSave.Text = "Save Changes";
            this.btnSave.UseVisualStyleBackColor = true;
            this.btnSave.Click += new System.EventHandler(this.btnSave_Click);
            // 
            // dataGridView1
            // 
            this.dataGridView1.AutoGenerateColumns = false;
            this.iDDataGridViewTextBoxColumn = new System.Windows.Forms.DataGridViewTextBoxColumn() { DataPropertyName = "ID", HeaderText = "ID", Name = "iDDataGridViewTextBoxColumn" };
            this.dBLOCKNAMEDataGridViewTextBoxColumn = new System.Windows.Forms.DataGridViewTextBoxColumn() { DataPropertyName = "2D_BLOCK_NAME", HeaderText = "2D_BLOCK_NAME", Name = "dBLOCKNAMEDataGridViewTextBoxColumn" };
            this.dBLOCKNAMEDataGridViewTextBoxColumn1 = new System.Windows.Forms.DataGridViewTextBoxColumn() { DataPropertyName = "3DBLOCK_NAME", HeaderText = "3DBLOCK_NAME", Name = "dBLOCKNAMEDataGridViewTextBoxColumn1" };
            this.pARTNUMDataGridViewTextBoxColumn = new System.Windows.Forms.DataGridViewTextBoxColumn() { DataPropertyName = "PART_NUM", HeaderText = "PART_NUM", Name = "pARTNUMDataGridViewTextBoxColumn" };
            this.oPTIONSDataGridViewTextBoxColumn = new System.Windows.Forms.DataGridViewTextBoxColumn() { DataPropertyName = "OPTIONS", HeaderText = "OPTIONS", Name = "oPTIONSDataGridViewTextBoxColumn" };
            this.iTEXTDataGridViewTextBoxColumn = new System.Windows.Forms.DataGridViewTextBoxColumn() { DataPropertyName = "iTEXT", HeaderText = "iTEXT", Name = "iTEXTDataGridViewTextBoxColumn" };
            this.iTEXT2DataGridViewTextBoxColumn = new System.Windows.Forms.DataGridViewTextBoxColumn() { DataPropertyName = "iTEXT2", HeaderText = "iTEXT2", Name = "iTEXT2DataGridViewTextBoxColumn" };
            this.iTEXT3DataGridViewTextBoxColumn = new System.Windows.Forms.DataGridViewTextBoxColumn() { DataPropertyName = "iTEXT3", HeaderText = "iTEXT3", Name = "iTEXT3DataGridViewTextBoxColumn" };
            this.iTEXT4DataGridViewTextBoxColumn = new System.Windows.Forms.DataGridViewTextBoxColumn() { DataPropertyName = "iTEXT4", HeaderText = "iTEXT4", Name = "iTEXT4DataGridViewTextBoxColumn" };
            this.iTEXT5DataGridViewTextBoxColumn = new System.Windows.Forms.DataGridViewTextBoxColumn() { DataPropertyName = "iTEXT5", HeaderText = "iTEXT5", Name = "iTEXT5DataGridViewTextBoxColumn" };
            this.iTEXT6DataGridViewTextBoxColumn = new System.Windows.Forms.DataGridViewTextBoxColumn() { DataPropertyName = "iTEXT6", HeaderText = "iTEXT6", Name = "iTEXT6DataGridViewTextBoxColumn" };
            this.dEFAULTBLOCKHEIGHTDataGridViewTextBoxColumn = new System.Windows.Forms.DataGridViewTextBoxColumn() { DataPropertyName = "DEFAULT_BLOCK_HEIGHT", HeaderText = "DEFAULT_BLOCK_HEIGHT", Name = "dEFAULTBLOCKHEIGHTDataGridViewTextBoxColumn" };
            this.cONN1DataGridViewTextBoxColumn = new System.Windows.Forms.DataGridViewTextBoxColumn() { DataPropertyName = "CONN1", HeaderText = "CONN1", Name = "cONN1DataGridViewTextBoxColumn" };
            this.cONN2DataGridViewTextBoxColumn = new System.Windows.Forms.DataGridViewTextBoxColumn() { DataPropertyName = "CONN2", HeaderText = "CONN2", Name = "cONN2DataGridViewTextBoxColumn" };
            this.cONN3DataGridViewTextBoxColumn = new System.Windows.Forms.DataGridViewTextBoxColumn() { DataPropertyName = "CONN3", HeaderText = "CONN3", Name = "cONN3DataGridViewTextBoxColumn" };
            this.cONN4DataGridViewTextBoxColumn = new System.Windows.Forms.DataGridViewTextBoxColumn() { DataPropertyName = "CONN4", HeaderText = "CONN4", Name = "cONN4DataGridViewTextBoxColumn" };
            this.pARTDESCRIPDataGridViewTextBoxColumn = new System.Windows.Forms.DataGridViewTextBoxColumn() { DataPropertyName = "PART_DESCRIP", HeaderText = "PART_DESCRIP", Name = "pARTDESCRIPDataGridViewTextBoxColumn" };
            this.eXTENDEDPARTDESCRIPDataGridViewTextBoxColumn = new System.Windows.Forms.DataGridViewTextBoxColumn() { DataPropertyName = "EXTENDED_PART_DESCRIP", HeaderText = "EXTENDED_PART_DESCRIP", Name = "eXTENDEDPARTDESCRIPDataGridViewTextBoxColumn" };
            this.eXPANDEDDESCRIPDataGridViewTextBoxColumn = new System.Windows.Forms.DataGridViewTextBoxColumn() { DataPropertyName = "EXPANDED_DESCRIP", HeaderText = "EXPANDED_DESCRIP", Name = "eXPANDEDDESCRIPDataGridViewTextBoxColumn" };
            this.eNTERPRISECODEDataGridViewTextBoxColumn = new System.Windows.Forms.DataGridViewTextBoxColumn() { DataPropertyName = "ENTERPRISE_CODE", HeaderText = "ENTERPRISE_CODE", Name = "eNTERPRISECODEDataGridViewTextBoxColumn" };
            this.cATALOGCODEDataGridViewTextBoxColumn = new System.Windows.Forms.DataGridViewTextBoxColumn() { DataPropertyName = "CATALOG_CODE", HeaderText = "CATALOG_CODE", Name = "cATALOGCODEDataGridViewTextBoxColumn" };
            this.eNTERPRISEDESCRIPDataGridViewTextBoxColumn = new System.Windows.Forms.DataGridViewTextBoxColumn() { DataPropertyName = "ENTERPRISE_DESCRIP", HeaderText = "ENTERPRISE_DESCRIP", Name = "eNTERPRISEDESCRIPDataGridViewTextBoxColumn" };
            this.qUANTITYDataGridViewTextBoxColumn = new System.Windows.Forms.DataGridViewTextBoxColumn() { DataPropertyName = "QUANTITY", HeaderText = "QUANTITY", Name = "qUANTITYDataGridViewTextBoxColumn" };
            this.wEIGHTDataGridViewTextBoxColumn = new System.Windows.Forms.DataGridViewTextBoxColumn() { DataPropertyName = "WEIGHT", HeaderText = "WEIGHT", Name = "wEIGHTDataGridViewTextBoxColumn" };
            this.vOLUMEDataGridViewTextBoxColumn = new System.Windows.Forms.DataGridViewTextBoxColumn() { DataPropertyName = "VOLUME", HeaderText = "VOLUME", Name = "vOLUMEDataGridViewTextBoxColumn" };
            this.lISTPRICEDataGridViewTextBoxColumn = new System.Windows.Forms.DataGridViewTextBoxColumn() { DataPropertyName = "LIST_PRICE", HeaderText = "LIST_PRICE", Name = "lISTPRICEDataGridViewTextBoxColumn" };
            this.mODELDESCRIPDataGridViewTextBoxColumn = new System.Windows.Forms.DataGridViewTextBoxColumn() { DataPropertyName = "MODEL_DESCRIP", HeaderText = "MODEL_DESCRIP", Name = "mODELDESCRIPDataGridViewTextBoxColumn" };
            this.pRICEZONEDataGridViewTextBoxColumn = new System.Windows.Forms.DataGridViewTextBoxColumn() { DataPropertyName = "PRICE_ZONE", HeaderText = "PRICE_ZONE", Name = "pRICEZONEDataGridViewTextBoxColumn" };
            this.iMAGEFILENAMEDataGridViewTextBoxColumn = new System.Windows.Forms.DataGridViewTextBoxColumn() { DataPropertyName = "IMAGE_FILE_NAME", HeaderText = "IMAGE_FILE_NAME", Name = "iMAGEFILENAMEDataGridViewTextBoxColumn" };
            this.pARTCLASSIFICATIONDataGridViewTextBoxColumn = new System.Windows.Forms.DataGridViewTextBoxColumn() { DataPropertyName = "PART_CLASSIFICATION", HeaderText = "PART_CLASSIFICATION", Name = "pARTCLASSIFICATIONDataGridViewTextBoxColumn" };
            this.gENERICCODEDataGridViewTextBoxColumn = new System.Windows.Forms.DataGridViewTextBoxColumn() { DataPropertyName = "GENERIC_CODE", HeaderText = "GENERIC_CODE", Name = "gENERICCODEDataGridViewTextBoxColumn" };
            this.tABLEOFCONTENTSINDEXDataGridViewTextBoxColumn = new System.Windows.Forms.DataGridViewTextBoxColumn() { DataPropertyName = "TABLE_OF_CONTENTS_INDEX", HeaderText = "TABLE_OF_CONTENTS_INDEX", Name = "tABLEOFCONTENTSINDEXDataGridViewTextBoxColumn" };
            this.dataGridView1.Columns.AddRange(new System.Windows.Forms.DataGridViewColumn[] {
            this.iDDataGridViewTextBoxColumn, this.dBLOCKNAMEDataGridViewTextBoxColumn, this.dBLOCKNAMEDataGridViewTextBoxColumn1, this.pARTNUMDataGridViewTextBoxColumn, this.oPTIONSDataGridViewTextBoxColumn, this.iTEXTDataGridViewTextBoxColumn, this.iTEXT2DataGridViewTextBoxColumn, this.iTEXT3DataGridViewTextBoxColumn, this.iTEXT4DataGridViewTextBoxColumn, this.iTEXT5DataGridViewTextBoxColumn, this.iTEXT6DataGridViewTextBoxColumn, this.dEFAULTBLOCKHEIGHTDataGridViewTextBoxColumn, this.cONN1DataGridViewTextBoxColumn, this.cONN2DataGridViewTextBoxColumn, this.cONN3DataGridViewTextBoxColumn, this.cONN4DataGridViewTextBoxColumn, this.pARTDESCRIPDataGridViewTextBoxColumn, this.eXTENDEDPARTDESCRIPDataGridViewTextBoxColumn, this.eXPANDEDDESCRIPDataGridViewTextBoxColumn, this.eNTERPRISECODEDataGridViewTextBoxColumn, this.cATALOGCODEDataGridViewTextBoxColumn, this.eNTERPRISEDESCRIPDataGridViewTextBoxColumn, this.qUANTITYDataGridViewTextBoxColumn, this.wEIGHTDataGridViewTextBoxColumn, this.vOLUMEDataGridViewTextBoxColumn, this.lISTPRICEDataGridViewTextBoxColumn, this.mODELDESCRIPDataGridViewTextBoxColumn, this.pRICEZONEDataGridViewTextBoxColumn, this.iMAGEFILENAMEDataGridViewTextBoxColumn, this.pARTCLASSIFICATIONDataGridViewTextBoxColumn, this.gENERICCODEDataGridViewTextBoxColumn, this.tABLEOFCONTENTSINDEXDataGridViewTextBoxColumn});
            this.dataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            this.dataGridView1.DataSource = this.xDataTableBindingSource;
            this.dataGridView1.Location = new System.Drawing.Point(-6, 2);
            this.dataGridView1.Margin = new System.Windows.Forms.Padding(6, 6, 6, 6);
            this.dataGridView1.Name = "dataGridView1";
            this.dataGridView1.RowHeadersWidth = 72;
            this.dataGridView1.Size = new System.Drawing.Size(2633, 462);
            this.dataGridView1.TabIndex = 2;
            // 
            // xDataTableBindingSource
            // 
            this.xDataTableBindingSource.DataMember = "xDataTable";
            // 
            // btnClose
            // 
            this.btnClose.Location = new System.Drawing.Point(2438, 489);
            this.btnClose.Margin = new System.Windows.Forms.Padding(6, 6, 6, 6);
            this.btnClose.Name = "btnClose";
            this.btnClose.Size = new System.Drawing.Size(189, 42);
            this.btnClose.TabIndex = 3;
            this.btnClose.Text = "Close";
            this.btnClose.UseVisualStyleBackColor = true;
            this.btnClose.Click += new System.EventHandler(btnClose_Click);
            // 
            // DisplayXData
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(11F, 24F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(2657, 554);
            this.Controls.Add(this.btnClose);
            this.Controls.Add(this.dataGridView1);
            this.Controls.Add(this.btnSave);
            this.Margin = new System.Windows.Forms.Padding(6, 6, 6, 6);
            this.Name = "DisplayXData";
            this.Text = "DisplayXData";
            this.Load += new System.EventHandler(this.DisplayXData_Load);
            ((System.ComponentModel.ISupportInitialize)(this.dataGridView1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.xDataTableBindingSource)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion
    }
}
