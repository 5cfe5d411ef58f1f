/*
 * Hosts a catalog reader control in a form and passes its results to the static state of
 * CatalogPaletteControl. On load the form attaches its handlers, initializes the control for this
 * application and asks it for server information. Manufacturer data from the control is stored on
 * CatalogPaletteControl. When the control reports a generated XML file, the form reads that file
 * into CatalogPaletteControl, rebuilds its block data and closes.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using EnterpriseManagerControl.v8;

namespace prideRa
{
    public class CPATForm : Form
    {
        private System.ComponentModel.IContainer components;
        /// <summary>
        /// Static, so every CPATForm shares one control; InitializeComponent replaces it each time
        /// a form is constructed.
        /// </summary>
        public static CatalogReaderControl catalogReaderControl1;
        public CPATForm()
        {
            InitializeComponent();
        }

        private void CPATForm_Load(object sender, EventArgs e)
        {
            // Handlers are attached before InitializeControl and GetServerInformation so that
            // events raised by those calls reach them.
            catalogReaderControl1.MfcInformationDataChanged += MfcInformationDataChanged;
            catalogReaderControl1.XmlFileGenerated += new EventHandler<CatalogReaderControl.XmlGeneratedEventArgs>(XMLFileGenerated);
            catalogReaderControl1.InitializeControl(CatalogReaderControl.CallingApplicationEnum.Pridera, true);
            catalogReaderControl1.GetServerInformation();
        }

        public static void MfcInformationDataChanged(object sender, EventArgs args)
        {
            // The direct cast throws if args is of another type; the null check only covers null
            // args.
            var eventArgs = (CatalogReaderControl.MfcInformationDataChangedEventArgs)args;
            if(eventArgs != null)
            {
                if (eventArgs.mfgInformation != null)
                {
                    CatalogPaletteControl.mfgInfoReturned = eventArgs.mfgInformation;
                }
            }
           
        }

        private void XMLFileGenerated(Object sender, EventArgs args)
        {
            // Order matters: the file is read first, then blockData is replaced by the
            // cross-reference built from its current value.
            CatalogPaletteControl.ReadXMLFile();
            CatalogPaletteControl.Inserted = true;
            CatalogPaletteControl.blockData = CatalogPaletteControl.XMLFileToCrossRef(CatalogPaletteControl.blockData);
            this.Close();
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        public void InitializeComponent()
        {
            ComponentResourceManager resources = new ComponentResourceManager(typeof(CPATForm));
            catalogReaderControl1 = new CatalogReaderControl();
            this.SuspendLayout();
            // 
            // catalogReaderControl1
            // 
            catalogReaderControl1.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right;
            catalogReaderControl1.AutoOption = false;
            catalogReaderControl1.CallingApplication = CatalogReaderControl.CallingApplicationEnum.Pridera;
            catalogReaderControl1.CurrentPart = null;
            catalogReaderControl1.DraggedItem = null;
            catalogReaderControl1.Font = new Font("Microsoft Sans Serif", 8.25F, FontStyle.Regular, GraphicsUnit.Point, ((byte)(0)));
            catalogReaderControl1.ForceAcceptSelection = false;
            catalogReaderControl1.GenerateXMLOutput = false;
            catalogReaderControl1.Location = new Point(12, 5);
            catalogReaderControl1.Name = "catalogReaderControl1";
            catalogReaderControl1.OptionGroupsToProcess = ((LinkedList<string>)(resources.GetObject("catalogReaderControl1.OptionGroupsToProcess")));
            catalogReaderControl1.OptionPartOnDragOperation = false;
            catalogReaderControl1.OptionsProcessed = ((Stack<ProcessedOption>)(resources.GetObject("catalogReaderControl1.OptionsProcessed")));
            catalogReaderControl1.OriginalOptionGroupList = null;
            catalogReaderControl1.PerformingF2Operation = false;
            catalogReaderControl1.PreviousPart = null;
            catalogReaderControl1.Size = new Size(341, 693);
            catalogReaderControl1.StandardOptioning = false;
            catalogReaderControl1.TabIndex = 0;
            catalogReaderControl1.TestingCatalogData = null;
            // 
            // CPATForm
            // 
            this.AutoScaleDimensions = new SizeF(96F, 96F);
            this.AutoScaleMode = AutoScaleMode.Dpi;
            this.ClientSize = new Size(369, 702);
            this.Controls.Add(catalogReaderControl1);
            this.Name = "CPATForm";
            this.Text = "CPATForm";
            this.Load += new EventHandler(CPATForm_Load);
            this.ResumeLayout(false);
        }
    }
}
