namespace prideRa
{
    partial class optionViewForm
    {
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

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
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle1 = new System.Windows.Forms.DataGridViewCellStyle();
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle2 = new System.Windows.Forms.DataGridViewCellStyle();
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle3 = new System.Windows.Forms.DataGridViewCellStyle();
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle4 = new System.Windows.Forms.DataGridViewCellStyle();
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle5 = new System.Windows.Forms.DataGridViewCellStyle();
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle6 = new System.Windows.Forms.DataGridViewCellStyle();
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle7 = new System.Windows.Forms.DataGridViewCellStyle();
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle8 = new System.Windows.Forms.DataGridViewCellStyle();
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle9 = new System.Windows.Forms.DataGridViewCellStyle();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(optionViewForm));
            this.lblEnterprise = new System.Windows.Forms.Label();
            this.txtbxEnterprise = new System.Windows.Forms.TextBox();
            this.txtbxPartNumber = new System.Windows.Forms.TextBox();
            this.lblPartNumber = new System.Windows.Forms.Label();
            this.txtbxGenericCode = new System.Windows.Forms.TextBox();
            this.lblGenericCode = new System.Windows.Forms.Label();
            this.txtbxPartDescription = new System.Windows.Forms.TextBox();
            this.lblPartDescription = new System.Windows.Forms.Label();
            this.txtbxCatalogCode = new System.Windows.Forms.TextBox();
            this.lblCatalogCode = new System.Windows.Forms.Label();
            this.txtbxcatalogName = new System.Windows.Forms.TextBox();
            this.lblcatalogName = new System.Windows.Forms.Label();
            this.txtbxWeight = new System.Windows.Forms.TextBox();
            this.lblWeight = new System.Windows.Forms.Label();
            this.txtbxVolume = new System.Windows.Forms.TextBox();
            this.lblVolume = new System.Windows.Forms.Label();
            this.txtbxPriceZone = new System.Windows.Forms.TextBox();
            this.lblPriceZone = new System.Windows.Forms.Label();
            this.txtbxListPrice = new System.Windows.Forms.TextBox();
            this.lblListPrice = new System.Windows.Forms.Label();
            this.dataGridOptions = new System.Windows.Forms.DataGridView();
            this.optionCodes = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.optionDesc = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.optionPrompt = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.upcharge = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.grphbtnReOptionPart = new System.Windows.Forms.Button();
            this.dataGridTags = new System.Windows.Forms.DataGridView();
            this.dataGridViewTextBoxColumn2 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.dataGridiText = new System.Windows.Forms.DataGridView();
            this.dataGridViewTextBoxColumn4 = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.grpBxBlockLocation = new System.Windows.Forms.GroupBox();
            this.cmbbxRotate = new System.Windows.Forms.ComboBox();
            this.txtbxScale = new System.Windows.Forms.TextBox();
            this.lblScale = new System.Windows.Forms.Label();
            this.lblRotation = new System.Windows.Forms.Label();
            this.txtbxZ = new System.Windows.Forms.TextBox();
            this.lblZ = new System.Windows.Forms.Label();
            this.txtbxY = new System.Windows.Forms.TextBox();
            this.lblY = new System.Windows.Forms.Label();
            this.txtbxX = new System.Windows.Forms.TextBox();
            this.lblX = new System.Windows.Forms.Label();
            this.grphbtnMove = new System.Windows.Forms.Button();
            this.txtBxVersion = new System.Windows.Forms.TextBox();
            this.chkbxAllowTooltips = new System.Windows.Forms.CheckBox();
            this.grphbtnApply = new System.Windows.Forms.Button();
            this.grphbtnCancel = new System.Windows.Forms.Button();
            this.grphbtnTagBySelection = new System.Windows.Forms.Button();
            this.grphbtnOptionCopy = new System.Windows.Forms.Button();
            this.grphbtnMakeSpecial = new System.Windows.Forms.Button();
            ((System.ComponentModel.ISupportInitialize)(this.dataGridOptions)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.dataGridTags)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.dataGridiText)).BeginInit();
            this.grpBxBlockLocation.SuspendLayout();
            this.SuspendLayout();
            // 
            // lblEnterprise
            // 
            this.lblEnterprise.AutoSize = true;
            this.lblEnterprise.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblEnterprise.Location = new System.Drawing.Point(9, 9);
            this.lblEnterprise.Margin = new System.Windows.Forms.Padding(0);
            this.lblEnterprise.Name = "lblEnterprise";
            this.lblEnterprise.Size = new System.Drawing.Size(54, 13);
            this.lblEnterprise.TabIndex = 0;
            this.lblEnterprise.Text = "Enterprise";
            this.lblEnterprise.Click += new System.EventHandler(this.lblEnterprise_Click);
            // 
            // txtbxEnterprise
            // 
            this.txtbxEnterprise.BackColor = System.Drawing.SystemColors.AppWorkspace;
            this.txtbxEnterprise.Location = new System.Drawing.Point(12, 25);
            this.txtbxEnterprise.Name = "txtbxEnterprise";
            this.txtbxEnterprise.ReadOnly = true;
            this.txtbxEnterprise.Size = new System.Drawing.Size(132, 20);
            this.txtbxEnterprise.TabIndex = 0;
            // 
            // txtbxPartNumber
            // 
            this.txtbxPartNumber.BackColor = System.Drawing.SystemColors.AppWorkspace;
            this.txtbxPartNumber.Location = new System.Drawing.Point(12, 64);
            this.txtbxPartNumber.Name = "txtbxPartNumber";
            this.txtbxPartNumber.ReadOnly = true;
            this.txtbxPartNumber.Size = new System.Drawing.Size(132, 20);
            this.txtbxPartNumber.TabIndex = 1;
            // 
            // lblPartNumber
            // 
            this.lblPartNumber.AutoSize = true;
            this.lblPartNumber.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblPartNumber.Location = new System.Drawing.Point(9, 48);
            this.lblPartNumber.Name = "lblPartNumber";
            this.lblPartNumber.Size = new System.Drawing.Size(66, 13);
            this.lblPartNumber.TabIndex = 2;
            this.lblPartNumber.Text = "Part Number";
            this.lblPartNumber.Click += new System.EventHandler(this.lblPartNumber_Click);
            // 
            // txtbxGenericCode
            // 
            this.txtbxGenericCode.BackColor = System.Drawing.SystemColors.AppWorkspace;
            this.txtbxGenericCode.Location = new System.Drawing.Point(12, 103);
            this.txtbxGenericCode.Name = "txtbxGenericCode";
            this.txtbxGenericCode.ReadOnly = true;
            this.txtbxGenericCode.Size = new System.Drawing.Size(132, 20);
            this.txtbxGenericCode.TabIndex = 2;
            // 
            // lblGenericCode
            // 
            this.lblGenericCode.AutoSize = true;
            this.lblGenericCode.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblGenericCode.Location = new System.Drawing.Point(9, 87);
            this.lblGenericCode.Name = "lblGenericCode";
            this.lblGenericCode.Size = new System.Drawing.Size(72, 13);
            this.lblGenericCode.TabIndex = 4;
            this.lblGenericCode.Text = "Generic Code";
            this.lblGenericCode.Click += new System.EventHandler(this.lblGenericCode_Click);
            // 
            // txtbxPartDescription
            // 
            this.txtbxPartDescription.BackColor = System.Drawing.SystemColors.AppWorkspace;
            this.txtbxPartDescription.Location = new System.Drawing.Point(150, 64);
            this.txtbxPartDescription.Multiline = true;
            this.txtbxPartDescription.Name = "txtbxPartDescription";
            this.txtbxPartDescription.ReadOnly = true;
            this.txtbxPartDescription.Size = new System.Drawing.Size(280, 59);
            this.txtbxPartDescription.TabIndex = 5;
            // 
            // lblPartDescription
            // 
            this.lblPartDescription.AutoSize = true;
            this.lblPartDescription.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblPartDescription.Location = new System.Drawing.Point(147, 48);
            this.lblPartDescription.Name = "lblPartDescription";
            this.lblPartDescription.Size = new System.Drawing.Size(82, 13);
            this.lblPartDescription.TabIndex = 8;
            this.lblPartDescription.Text = "Part Description";
            this.lblPartDescription.Click += new System.EventHandler(this.lblPartDescription_Click);
            // 
            // txtbxCatalogCode
            // 
            this.txtbxCatalogCode.BackColor = System.Drawing.SystemColors.AppWorkspace;
            this.txtbxCatalogCode.Location = new System.Drawing.Point(150, 25);
            this.txtbxCatalogCode.Name = "txtbxCatalogCode";
            this.txtbxCatalogCode.ReadOnly = true;
            this.txtbxCatalogCode.Size = new System.Drawing.Size(71, 20);
            this.txtbxCatalogCode.TabIndex = 3;
            // 
            // lblCatalogCode
            // 
            this.lblCatalogCode.AutoSize = true;
            this.lblCatalogCode.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblCatalogCode.Location = new System.Drawing.Point(147, 9);
            this.lblCatalogCode.Margin = new System.Windows.Forms.Padding(0);
            this.lblCatalogCode.Name = "lblCatalogCode";
            this.lblCatalogCode.Size = new System.Drawing.Size(71, 13);
            this.lblCatalogCode.TabIndex = 6;
            this.lblCatalogCode.Text = "Catalog Code";
            this.lblCatalogCode.Click += new System.EventHandler(this.lblCatalogCode_Click);
            // 
            // txtbxcatalogName
            // 
            this.txtbxcatalogName.BackColor = System.Drawing.SystemColors.AppWorkspace;
            this.txtbxcatalogName.Location = new System.Drawing.Point(227, 25);
            this.txtbxcatalogName.Name = "txtbxcatalogName";
            this.txtbxcatalogName.ReadOnly = true;
            this.txtbxcatalogName.Size = new System.Drawing.Size(203, 20);
            this.txtbxcatalogName.TabIndex = 4;
            // 
            // lblcatalogName
            // 
            this.lblcatalogName.AutoSize = true;
            this.lblcatalogName.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblcatalogName.Location = new System.Drawing.Point(224, 9);
            this.lblcatalogName.Margin = new System.Windows.Forms.Padding(0);
            this.lblcatalogName.Name = "lblcatalogName";
            this.lblcatalogName.Size = new System.Drawing.Size(67, 13);
            this.lblcatalogName.TabIndex = 10;
            this.lblcatalogName.Text = "Product Line";
            this.lblcatalogName.Click += new System.EventHandler(this.lblcatalogName_Click);
            // 
            // txtbxWeight
            // 
            this.txtbxWeight.BackColor = System.Drawing.SystemColors.AppWorkspace;
            this.txtbxWeight.Location = new System.Drawing.Point(436, 25);
            this.txtbxWeight.Name = "txtbxWeight";
            this.txtbxWeight.ReadOnly = true;
            this.txtbxWeight.Size = new System.Drawing.Size(71, 20);
            this.txtbxWeight.TabIndex = 6;
            // 
            // lblWeight
            // 
            this.lblWeight.AutoSize = true;
            this.lblWeight.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblWeight.Location = new System.Drawing.Point(436, 9);
            this.lblWeight.Margin = new System.Windows.Forms.Padding(0);
            this.lblWeight.Name = "lblWeight";
            this.lblWeight.Size = new System.Drawing.Size(41, 13);
            this.lblWeight.TabIndex = 12;
            this.lblWeight.Text = "Weight";
            this.lblWeight.Click += new System.EventHandler(this.lblWeight_Click);
            // 
            // txtbxVolume
            // 
            this.txtbxVolume.BackColor = System.Drawing.SystemColors.AppWorkspace;
            this.txtbxVolume.Location = new System.Drawing.Point(436, 64);
            this.txtbxVolume.Name = "txtbxVolume";
            this.txtbxVolume.ReadOnly = true;
            this.txtbxVolume.Size = new System.Drawing.Size(71, 20);
            this.txtbxVolume.TabIndex = 7;
            // 
            // lblVolume
            // 
            this.lblVolume.AutoSize = true;
            this.lblVolume.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblVolume.Location = new System.Drawing.Point(436, 48);
            this.lblVolume.Margin = new System.Windows.Forms.Padding(0);
            this.lblVolume.Name = "lblVolume";
            this.lblVolume.Size = new System.Drawing.Size(42, 13);
            this.lblVolume.TabIndex = 14;
            this.lblVolume.Text = "Volume";
            this.lblVolume.Click += new System.EventHandler(this.lblVolume_Click);
            // 
            // txtbxPriceZone
            // 
            this.txtbxPriceZone.BackColor = System.Drawing.SystemColors.AppWorkspace;
            this.txtbxPriceZone.Location = new System.Drawing.Point(436, 103);
            this.txtbxPriceZone.Name = "txtbxPriceZone";
            this.txtbxPriceZone.ReadOnly = true;
            this.txtbxPriceZone.Size = new System.Drawing.Size(71, 20);
            this.txtbxPriceZone.TabIndex = 8;
            this.txtbxPriceZone.Text = "N/A";
            // 
            // lblPriceZone
            // 
            this.lblPriceZone.AutoSize = true;
            this.lblPriceZone.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblPriceZone.Location = new System.Drawing.Point(436, 87);
            this.lblPriceZone.Margin = new System.Windows.Forms.Padding(0);
            this.lblPriceZone.Name = "lblPriceZone";
            this.lblPriceZone.Size = new System.Drawing.Size(59, 13);
            this.lblPriceZone.TabIndex = 16;
            this.lblPriceZone.Text = "Price Zone";
            this.lblPriceZone.Click += new System.EventHandler(this.lblPriceZone_Click);
            // 
            // txtbxListPrice
            // 
            this.txtbxListPrice.BackColor = System.Drawing.SystemColors.AppWorkspace;
            this.txtbxListPrice.Location = new System.Drawing.Point(513, 25);
            this.txtbxListPrice.Name = "txtbxListPrice";
            this.txtbxListPrice.ReadOnly = true;
            this.txtbxListPrice.Size = new System.Drawing.Size(71, 20);
            this.txtbxListPrice.TabIndex = 9;
            // 
            // lblListPrice
            // 
            this.lblListPrice.AutoSize = true;
            this.lblListPrice.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblListPrice.Location = new System.Drawing.Point(513, 9);
            this.lblListPrice.Margin = new System.Windows.Forms.Padding(0);
            this.lblListPrice.Name = "lblListPrice";
            this.lblListPrice.Size = new System.Drawing.Size(50, 13);
            this.lblListPrice.TabIndex = 18;
            this.lblListPrice.Text = "List Price";
            this.lblListPrice.Click += new System.EventHandler(this.lblListPrice_Click);
            // 
            // dataGridOptions
            // 
            this.dataGridOptions.AllowUserToAddRows = false;
            this.dataGridOptions.AllowUserToDeleteRows = false;
            this.dataGridOptions.AllowUserToResizeRows = false;
            this.dataGridOptions.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None;
            dataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft;
            dataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control;
            dataGridViewCellStyle1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            dataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText;
            dataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight;
            dataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText;
            dataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.True;
            this.dataGridOptions.ColumnHeadersDefaultCellStyle = dataGridViewCellStyle1;
            this.dataGridOptions.Columns.AddRange(new System.Windows.Forms.DataGridViewColumn[] {
            this.optionCodes,
            this.optionDesc,
            this.optionPrompt,
            this.upcharge});
            dataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft;
            dataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.AppWorkspace;
            dataGridViewCellStyle2.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            dataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText;
            dataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.AppWorkspace;
            dataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.ControlText;
            dataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.False;
            this.dataGridOptions.DefaultCellStyle = dataGridViewCellStyle2;
            this.dataGridOptions.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically;
            this.dataGridOptions.Location = new System.Drawing.Point(12, 129);
            this.dataGridOptions.MultiSelect = false;
            this.dataGridOptions.Name = "dataGridOptions";
            this.dataGridOptions.ReadOnly = true;
            this.dataGridOptions.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None;
            dataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft;
            dataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control;
            dataGridViewCellStyle3.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            dataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText;
            dataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight;
            dataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText;
            dataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.True;
            this.dataGridOptions.RowHeadersDefaultCellStyle = dataGridViewCellStyle3;
            this.dataGridOptions.RowHeadersVisible = false;
            this.dataGridOptions.ShowCellErrors = false;
            this.dataGridOptions.ShowCellToolTips = false;
            this.dataGridOptions.ShowEditingIcon = false;
            this.dataGridOptions.ShowRowErrors = false;
            this.dataGridOptions.Size = new System.Drawing.Size(572, 174);
            this.dataGridOptions.TabIndex = 10;
            // 
            // optionCodes
            // 
            this.optionCodes.HeaderText = "Option Codes";
            this.optionCodes.Name = "optionCodes";
            this.optionCodes.ReadOnly = true;
            this.optionCodes.Width = 80;
            // 
            // optionDesc
            // 
            this.optionDesc.HeaderText = "Option Description";
            this.optionDesc.Name = "optionDesc";
            this.optionDesc.ReadOnly = true;
            this.optionDesc.Width = 240;
            // 
            // optionPrompt
            // 
            this.optionPrompt.HeaderText = "Option Prompt";
            this.optionPrompt.Name = "optionPrompt";
            this.optionPrompt.ReadOnly = true;
            this.optionPrompt.Width = 160;
            // 
            // upcharge
            // 
            this.upcharge.HeaderText = "Upcharge";
            this.upcharge.Name = "upcharge";
            this.upcharge.ReadOnly = true;
            this.upcharge.Width = 70;
            // 
            // grphbtnReOptionPart
            // 
            this.grphbtnReOptionPart.Image = global::prideRa.Properties.Resources.reOption;
            this.grphbtnReOptionPart.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.grphbtnReOptionPart.Location = new System.Drawing.Point(12, 309);
            this.grphbtnReOptionPart.Name = "grphbtnReOptionPart";
            this.grphbtnReOptionPart.Size = new System.Drawing.Size(120, 40);
            this.grphbtnReOptionPart.TabIndex = 11;
            this.grphbtnReOptionPart.Text = "Re-Option Part";
            this.grphbtnReOptionPart.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.grphbtnReOptionPart.UseVisualStyleBackColor = true;
            this.grphbtnReOptionPart.Click += new System.EventHandler(this.grphbtnReOptionPart_Click);
            // 
            // dataGridTags
            // 
            this.dataGridTags.AllowUserToAddRows = false;
            this.dataGridTags.AllowUserToDeleteRows = false;
            this.dataGridTags.AllowUserToResizeColumns = false;
            this.dataGridTags.AllowUserToResizeRows = false;
            this.dataGridTags.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None;
            dataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft;
            dataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control;
            dataGridViewCellStyle4.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            dataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText;
            dataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight;
            dataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText;
            dataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.True;
            this.dataGridTags.ColumnHeadersDefaultCellStyle = dataGridViewCellStyle4;
            this.dataGridTags.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            this.dataGridTags.Columns.AddRange(new System.Windows.Forms.DataGridViewColumn[] {
            this.dataGridViewTextBoxColumn2});
            dataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft;
            dataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window;
            dataGridViewCellStyle5.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            dataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText;
            dataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight;
            dataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText;
            dataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.False;
            this.dataGridTags.DefaultCellStyle = dataGridViewCellStyle5;
            this.dataGridTags.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter;
            this.dataGridTags.Location = new System.Drawing.Point(12, 355);
            this.dataGridTags.MultiSelect = false;
            this.dataGridTags.Name = "dataGridTags";
            this.dataGridTags.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Single;
            dataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft;
            dataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control;
            dataGridViewCellStyle6.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            dataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText;
            dataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight;
            dataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText;
            dataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.True;
            this.dataGridTags.RowHeadersDefaultCellStyle = dataGridViewCellStyle6;
            this.dataGridTags.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing;
            this.dataGridTags.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect;
            this.dataGridTags.ShowCellErrors = false;
            this.dataGridTags.ShowCellToolTips = false;
            this.dataGridTags.ShowEditingIcon = false;
            this.dataGridTags.ShowRowErrors = false;
            this.dataGridTags.Size = new System.Drawing.Size(282, 154);
            this.dataGridTags.TabIndex = 12;
            // 
            // dataGridViewTextBoxColumn2
            // 
            this.dataGridViewTextBoxColumn2.HeaderText = "Tag Value";
            this.dataGridViewTextBoxColumn2.Name = "dataGridViewTextBoxColumn2";
            this.dataGridViewTextBoxColumn2.Width = 239;
            // 
            // dataGridiText
            // 
            this.dataGridiText.AllowUserToAddRows = false;
            this.dataGridiText.AllowUserToDeleteRows = false;
            this.dataGridiText.AllowUserToResizeColumns = false;
            this.dataGridiText.AllowUserToResizeRows = false;
            this.dataGridiText.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None;
            dataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft;
            dataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control;
            dataGridViewCellStyle7.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            dataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText;
            dataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight;
            dataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText;
            dataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.True;
            this.dataGridiText.ColumnHeadersDefaultCellStyle = dataGridViewCellStyle7;
            this.dataGridiText.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            this.dataGridiText.Columns.AddRange(new System.Windows.Forms.DataGridViewColumn[] {
            this.dataGridViewTextBoxColumn4});
            dataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft;
            dataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window;
            dataGridViewCellStyle8.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            dataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText;
            dataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight;
            dataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText;
            dataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.False;
            this.dataGridiText.DefaultCellStyle = dataGridViewCellStyle8;
            this.dataGridiText.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter;
            this.dataGridiText.Location = new System.Drawing.Point(302, 355);
            this.dataGridiText.MultiSelect = false;
            this.dataGridiText.Name = "dataGridiText";
            this.dataGridiText.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Single;
            dataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft;
            dataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control;
            dataGridViewCellStyle9.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            dataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText;
            dataGridViewCellStyle9.NullValue = null;
            dataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight;
            dataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText;
            dataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.True;
            this.dataGridiText.RowHeadersDefaultCellStyle = dataGridViewCellStyle9;
            this.dataGridiText.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing;
            this.dataGridiText.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect;
            this.dataGridiText.ShowCellErrors = false;
            this.dataGridiText.ShowCellToolTips = false;
            this.dataGridiText.ShowEditingIcon = false;
            this.dataGridiText.ShowRowErrors = false;
            this.dataGridiText.Size = new System.Drawing.Size(282, 154);
            this.dataGridiText.TabIndex = 13;
            // 
            // dataGridViewTextBoxColumn4
            // 
            this.dataGridViewTextBoxColumn4.HeaderText = "iText Value";
            this.dataGridViewTextBoxColumn4.Name = "dataGridViewTextBoxColumn4";
            this.dataGridViewTextBoxColumn4.Width = 239;
            // 
            // grpBxBlockLocation
            // 
            this.grpBxBlockLocation.Controls.Add(this.cmbbxRotate);
            this.grpBxBlockLocation.Controls.Add(this.txtbxScale);
            this.grpBxBlockLocation.Controls.Add(this.lblScale);
            this.grpBxBlockLocation.Controls.Add(this.lblRotation);
            this.grpBxBlockLocation.Controls.Add(this.txtbxZ);
            this.grpBxBlockLocation.Controls.Add(this.lblZ);
            this.grpBxBlockLocation.Controls.Add(this.txtbxY);
            this.grpBxBlockLocation.Controls.Add(this.lblY);
            this.grpBxBlockLocation.Controls.Add(this.txtbxX);
            this.grpBxBlockLocation.Controls.Add(this.lblX);
            this.grpBxBlockLocation.Controls.Add(this.grphbtnMove);
            this.grpBxBlockLocation.Location = new System.Drawing.Point(12, 515);
            this.grpBxBlockLocation.Name = "grpBxBlockLocation";
            this.grpBxBlockLocation.Size = new System.Drawing.Size(572, 67);
            this.grpBxBlockLocation.TabIndex = 26;
            this.grpBxBlockLocation.TabStop = false;
            this.grpBxBlockLocation.Text = "Block Location and Properties";
            // 
            // cmbbxRotate
            // 
            this.cmbbxRotate.FormattingEnabled = true;
            this.cmbbxRotate.Location = new System.Drawing.Point(363, 37);
            this.cmbbxRotate.Name = "cmbbxRotate";
            this.cmbbxRotate.Size = new System.Drawing.Size(80, 21);
            this.cmbbxRotate.TabIndex = 4;
            // 
            // txtbxScale
            // 
            this.txtbxScale.Location = new System.Drawing.Point(486, 38);
            this.txtbxScale.Name = "txtbxScale";
            this.txtbxScale.Size = new System.Drawing.Size(80, 20);
            this.txtbxScale.TabIndex = 5;
            // 
            // lblScale
            // 
            this.lblScale.AutoSize = true;
            this.lblScale.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblScale.Location = new System.Drawing.Point(483, 23);
            this.lblScale.Margin = new System.Windows.Forms.Padding(0);
            this.lblScale.Name = "lblScale";
            this.lblScale.Size = new System.Drawing.Size(34, 13);
            this.lblScale.TabIndex = 35;
            this.lblScale.Text = "Scale";
            this.lblScale.Click += new System.EventHandler(this.lblScale_Click);
            // 
            // lblRotation
            // 
            this.lblRotation.AutoSize = true;
            this.lblRotation.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblRotation.Location = new System.Drawing.Point(360, 22);
            this.lblRotation.Margin = new System.Windows.Forms.Padding(0);
            this.lblRotation.Name = "lblRotation";
            this.lblRotation.Size = new System.Drawing.Size(47, 13);
            this.lblRotation.TabIndex = 33;
            this.lblRotation.Text = "Rotation";
            this.lblRotation.Click += new System.EventHandler(this.lblRotation_Click);
            // 
            // txtbxZ
            // 
            this.txtbxZ.BackColor = System.Drawing.SystemColors.AppWorkspace;
            this.txtbxZ.Location = new System.Drawing.Point(245, 38);
            this.txtbxZ.Name = "txtbxZ";
            this.txtbxZ.ReadOnly = true;
            this.txtbxZ.Size = new System.Drawing.Size(80, 20);
            this.txtbxZ.TabIndex = 3;
            // 
            // lblZ
            // 
            this.lblZ.AutoSize = true;
            this.lblZ.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblZ.Location = new System.Drawing.Point(242, 23);
            this.lblZ.Margin = new System.Windows.Forms.Padding(0);
            this.lblZ.Name = "lblZ";
            this.lblZ.Size = new System.Drawing.Size(14, 13);
            this.lblZ.TabIndex = 31;
            this.lblZ.Text = "Z";
            this.lblZ.Click += new System.EventHandler(this.lblZ_Click);
            // 
            // txtbxY
            // 
            this.txtbxY.BackColor = System.Drawing.SystemColors.AppWorkspace;
            this.txtbxY.Location = new System.Drawing.Point(159, 39);
            this.txtbxY.Name = "txtbxY";
            this.txtbxY.ReadOnly = true;
            this.txtbxY.Size = new System.Drawing.Size(80, 20);
            this.txtbxY.TabIndex = 2;
            // 
            // lblY
            // 
            this.lblY.AutoSize = true;
            this.lblY.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblY.Location = new System.Drawing.Point(156, 23);
            this.lblY.Margin = new System.Windows.Forms.Padding(0);
            this.lblY.Name = "lblY";
            this.lblY.Size = new System.Drawing.Size(14, 13);
            this.lblY.TabIndex = 29;
            this.lblY.Text = "Y";
            this.lblY.Click += new System.EventHandler(this.lblY_Click);
            // 
            // txtbxX
            // 
            this.txtbxX.BackColor = System.Drawing.SystemColors.AppWorkspace;
            this.txtbxX.Location = new System.Drawing.Point(73, 39);
            this.txtbxX.Name = "txtbxX";
            this.txtbxX.ReadOnly = true;
            this.txtbxX.Size = new System.Drawing.Size(80, 20);
            this.txtbxX.TabIndex = 1;
            // 
            // lblX
            // 
            this.lblX.AutoSize = true;
            this.lblX.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblX.Location = new System.Drawing.Point(70, 23);
            this.lblX.Margin = new System.Windows.Forms.Padding(0);
            this.lblX.Name = "lblX";
            this.lblX.Size = new System.Drawing.Size(14, 13);
            this.lblX.TabIndex = 27;
            this.lblX.Text = "X";
            this.lblX.Click += new System.EventHandler(this.lblX_Click);
            // 
            // grphbtnMove
            // 
            this.grphbtnMove.Image = global::prideRa.Properties.Resources.move;
            this.grphbtnMove.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.grphbtnMove.Location = new System.Drawing.Point(6, 19);
            this.grphbtnMove.Name = "grphbtnMove";
            this.grphbtnMove.Size = new System.Drawing.Size(61, 40);
            this.grphbtnMove.TabIndex = 0;
            this.grphbtnMove.Text = "Move";
            this.grphbtnMove.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.grphbtnMove.UseVisualStyleBackColor = true;
            this.grphbtnMove.Click += new System.EventHandler(this.grphbtnMove_Click);
            // 
            // txtBxVersion
            // 
            this.txtBxVersion.BackColor = System.Drawing.SystemColors.Control;
            this.txtBxVersion.BorderStyle = System.Windows.Forms.BorderStyle.None;
            this.txtBxVersion.Location = new System.Drawing.Point(12, 608);
            this.txtBxVersion.Name = "txtBxVersion";
            this.txtBxVersion.Size = new System.Drawing.Size(100, 13);
            this.txtBxVersion.TabIndex = 31;
            this.txtBxVersion.Text = "Version 0.00";
            // 
            // chkbxAllowTooltips
            // 
            this.chkbxAllowTooltips.AutoSize = true;
            this.chkbxAllowTooltips.Location = new System.Drawing.Point(12, 588);
            this.chkbxAllowTooltips.Name = "chkbxAllowTooltips";
            this.chkbxAllowTooltips.Size = new System.Drawing.Size(91, 17);
            this.chkbxAllowTooltips.TabIndex = 30;
            this.chkbxAllowTooltips.Text = "Allow Tooltips";
            this.chkbxAllowTooltips.UseVisualStyleBackColor = true;
            this.chkbxAllowTooltips.Visible = false;
            // 
            // grphbtnApply
            // 
            this.grphbtnApply.Image = global::prideRa.Properties.Resources.Apply;
            this.grphbtnApply.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.grphbtnApply.Location = new System.Drawing.Point(508, 585);
            this.grphbtnApply.Margin = new System.Windows.Forms.Padding(0);
            this.grphbtnApply.Name = "grphbtnApply";
            this.grphbtnApply.Size = new System.Drawing.Size(76, 40);
            this.grphbtnApply.TabIndex = 18;
            this.grphbtnApply.Text = "Apply";
            this.grphbtnApply.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.grphbtnApply.UseVisualStyleBackColor = true;
            this.grphbtnApply.Click += new System.EventHandler(this.grphbtnApply_Click);
            // 
            // grphbtnCancel
            // 
            this.grphbtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.grphbtnCancel.Image = global::prideRa.Properties.Resources.Cancel;
            this.grphbtnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.grphbtnCancel.Location = new System.Drawing.Point(429, 585);
            this.grphbtnCancel.Name = "grphbtnCancel";
            this.grphbtnCancel.Size = new System.Drawing.Size(76, 40);
            this.grphbtnCancel.TabIndex = 17;
            this.grphbtnCancel.Text = "Cancel";
            this.grphbtnCancel.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.grphbtnCancel.UseVisualStyleBackColor = true;
            this.grphbtnCancel.Click += new System.EventHandler(this.grphbtnCancel_Click);
            // 
            // grphbtnTagBySelection
            // 
            this.grphbtnTagBySelection.Image = global::prideRa.Properties.Resources.SetTagBySelection32wTrans;
            this.grphbtnTagBySelection.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.grphbtnTagBySelection.Location = new System.Drawing.Point(314, 585);
            this.grphbtnTagBySelection.Name = "grphbtnTagBySelection";
            this.grphbtnTagBySelection.Size = new System.Drawing.Size(92, 40);
            this.grphbtnTagBySelection.TabIndex = 16;
            this.grphbtnTagBySelection.Text = "Tag by Selection";
            this.grphbtnTagBySelection.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.grphbtnTagBySelection.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText;
            this.grphbtnTagBySelection.UseVisualStyleBackColor = true;
            this.grphbtnTagBySelection.Click += new System.EventHandler(this.grphbtnTagBySelection_Click);
            // 
            // grphbtnOptionCopy
            // 
            this.grphbtnOptionCopy.Image = global::prideRa.Properties.Resources.OptionCopy32;
            this.grphbtnOptionCopy.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.grphbtnOptionCopy.Location = new System.Drawing.Point(216, 585);
            this.grphbtnOptionCopy.Name = "grphbtnOptionCopy";
            this.grphbtnOptionCopy.Size = new System.Drawing.Size(92, 40);
            this.grphbtnOptionCopy.TabIndex = 15;
            this.grphbtnOptionCopy.Text = "Option Copy";
            this.grphbtnOptionCopy.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.grphbtnOptionCopy.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText;
            this.grphbtnOptionCopy.UseVisualStyleBackColor = true;
            this.grphbtnOptionCopy.Click += new System.EventHandler(this.grphbtnOptionCopy_Click);
            // 
            // grphbtnMakeSpecial
            // 
            this.grphbtnMakeSpecial.Image = global::prideRa.Properties.Resources.Star;
            this.grphbtnMakeSpecial.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
            this.grphbtnMakeSpecial.Location = new System.Drawing.Point(118, 585);
            this.grphbtnMakeSpecial.Name = "grphbtnMakeSpecial";
            this.grphbtnMakeSpecial.Size = new System.Drawing.Size(92, 40);
            this.grphbtnMakeSpecial.TabIndex = 14;
            this.grphbtnMakeSpecial.Text = "Make Special";
            this.grphbtnMakeSpecial.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            this.grphbtnMakeSpecial.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText;
            this.grphbtnMakeSpecial.UseVisualStyleBackColor = true;
            this.grphbtnMakeSpecial.Click += new System.EventHandler(this.grphbtnMakeSpecial_Click);
            // 
            // optionViewForm
            // 
            this.AcceptButton = this.grphbtnApply;
            this.AutoScaleDimensions = new System.Drawing.SizeF(96F, 96F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi;
            this.CancelButton = this.grphbtnCancel;
            this.ClientSize = new System.Drawing.Size(592, 632);
            this.Controls.Add(this.grphbtnMakeSpecial);
            this.Controls.Add(this.grphbtnOptionCopy);
            this.Controls.Add(this.txtBxVersion);
            this.Controls.Add(this.chkbxAllowTooltips);
            this.Controls.Add(this.grphbtnApply);
            this.Controls.Add(this.grphbtnCancel);
            this.Controls.Add(this.grphbtnTagBySelection);
            this.Controls.Add(this.grpBxBlockLocation);
            this.Controls.Add(this.dataGridiText);
            this.Controls.Add(this.dataGridTags);
            this.Controls.Add(this.grphbtnReOptionPart);
            this.Controls.Add(this.dataGridOptions);
            this.Controls.Add(this.txtbxListPrice);
            this.Controls.Add(this.lblListPrice);
            this.Controls.Add(this.txtbxPriceZone);
            this.Controls.Add(this.lblPriceZone);
            this.Controls.Add(this.txtbxVolume);
            this.Controls.Add(this.lblVolume);
            this.Controls.Add(this.txtbxWeight);
            this.Controls.Add(this.lblWeight);
            this.Controls.Add(this.txtbxcatalogName);
            this.Controls.Add(this.lblcatalogName);
            this.Controls.Add(this.txtbxPartDescription);
            this.Controls.Add(this.lblPartDescription);
            this.Controls.Add(this.txtbxCatalogCode);
            this.Controls.Add(this.lblCatalogCode);
            this.Controls.Add(this.txtbxGenericCode);
            this.Controls.Add(this.lblGenericCode);
            this.Controls.Add(this.txtbxPartNumber);
            this.Controls.Add(this.lblPartNumber);
            this.Controls.Add(this.txtbxEnterprise);
            this.Controls.Add(this.lblEnterprise);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.MaximizeBox = false;
            this.MaximumSize = new System.Drawing.Size(608, 670);
            this.MinimizeBox = false;
            this.MinimumSize = new System.Drawing.Size(608, 670);
            this.Name = "optionViewForm";
            this.ShowIcon = false;
            this.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide;
            this.Load += new System.EventHandler(this.optionViewForm_Load);
            ((System.ComponentModel.ISupportInitialize)(this.dataGridOptions)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.dataGridTags)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.dataGridiText)).EndInit();
            this.grpBxBlockLocation.ResumeLayout(false);
            this.grpBxBlockLocation.PerformLayout();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion

        private System.Windows.Forms.Label lblEnterprise;
        private System.Windows.Forms.TextBox txtbxEnterprise;
        private System.Windows.Forms.TextBox txtbxPartNumber;
        private System.Windows.Forms.Label lblPartNumber;
        private System.Windows.Forms.TextBox txtbxGenericCode;
        private System.Windows.Forms.Label lblGenericCode;
        private System.Windows.Forms.TextBox txtbxPartDescription;
        private System.Windows.Forms.Label lblPartDescription;
        private System.Windows.Forms.TextBox txtbxCatalogCode;
        private System.Windows.Forms.Label lblCatalogCode;
        private System.Windows.Forms.TextBox txtbxcatalogName;
        private System.Windows.Forms.Label lblcatalogName;
        private System.Windows.Forms.TextBox txtbxWeight;
        private System.Windows.Forms.Label lblWeight;
        private System.Windows.Forms.TextBox txtbxVolume;
        private System.Windows.Forms.Label lblVolume;
        private System.Windows.Forms.TextBox txtbxPriceZone;
        private System.Windows.Forms.Label lblPriceZone;
        private System.Windows.Forms.TextBox txtbxListPrice;
        private System.Windows.Forms.Label lblListPrice;
        private System.Windows.Forms.DataGridView dataGridOptions;
        private System.Windows.Forms.Button grphbtnReOptionPart;
        private System.Windows.Forms.DataGridView dataGridTags;
        private System.Windows.Forms.DataGridView dataGridiText;
        private System.Windows.Forms.GroupBox grpBxBlockLocation;
        private System.Windows.Forms.Button grphbtnMove;
        private System.Windows.Forms.TextBox txtbxZ;
        private System.Windows.Forms.Label lblZ;
        private System.Windows.Forms.TextBox txtbxY;
        private System.Windows.Forms.Label lblY;
        private System.Windows.Forms.TextBox txtbxX;
        private System.Windows.Forms.Label lblX;
        private System.Windows.Forms.ComboBox cmbbxRotate;
        private System.Windows.Forms.TextBox txtbxScale;
        private System.Windows.Forms.Label lblScale;
        private System.Windows.Forms.Label lblRotation;
        private System.Windows.Forms.TextBox txtBxVersion;
        private System.Windows.Forms.CheckBox chkbxAllowTooltips;
        private System.Windows.Forms.Button grphbtnApply;
        private System.Windows.Forms.Button grphbtnCancel;
        private System.Windows.Forms.Button grphbtnTagBySelection;
        private System.Windows.Forms.Button grphbtnOptionCopy;
        private System.Windows.Forms.Button grphbtnMakeSpecial;
        private System.Windows.Forms.DataGridViewTextBoxColumn dataGridViewTextBoxColumn2;
        private System.Windows.Forms.DataGridViewTextBoxColumn dataGridViewTextBoxColumn4;
        private System.Windows.Forms.DataGridViewTextBoxColumn optionCodes;
        private System.Windows.Forms.DataGridViewTextBoxColumn optionDesc;
        private System.Windows.Forms.DataGridViewTextBoxColumn optionPrompt;
        private System.Windows.Forms.DataGridViewTextBoxColumn upcharge;
    }
}
