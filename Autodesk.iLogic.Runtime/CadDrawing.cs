namespace Autodesk.iLogic.Runtime
{
    using System;
    using System.Globalization;
    using System.Collections.Generic;
    using Inventor;
    using Autodesk.iLogic.Interfaces;
    using Resources;

    public class CadDrawing : Autodesk.iLogic.Interfaces.ICadDrawing
    {
        private DrawingDocument m_doc;
        private InventorServerObject m_app;
        private string m_resourceFileName;
        /// <summary>
        /// Caches wrappers so the same Sheet always maps to the same CadDrawingSheet instance and
        /// keeps its view cache.
        /// </summary>
        private Dictionary<Sheet, CadDrawingSheet> m_cadSheets = new Dictionary<Sheet, CadDrawingSheet>();
        const string CallingObjectName = "ThisDrawing";
        /// <summary>
        /// Set only when construction received a non-drawing; DocumentCheck then makes every access
        /// throw.
        /// </summary>
        private readonly string m_failedInitDoc;
        private bool m_keepExtraResources = true;

        public CadDrawing(Document doc, Application app) : this(doc, app as InventorServerObject){}
        public CadDrawing(Document doc, InventorServer server) : this(doc, (InventorServerObject)server) { }
        public CadDrawing(Document doc, InventorServerObject server)
        {
            if (doc.DocumentType == DocumentTypeEnum.kDrawingDocumentObject)
            {
                this.m_doc = doc as DrawingDocument;
                this.m_app = server;
            }
            else
            {
                // The name is kept so the error can tell the user which document was wrong; m_doc
                // stays null.
                m_failedInitDoc = doc.DisplayName;
            }
        }

        /// <summary>
        /// The sheet which is displayed, viewable in the display window, the active drawing sheet.
        /// </summary>
        public ICadDrawingSheet ActiveSheet
        {
            get
            {
                DocumentCheck();
                return LookUpSheet(this.m_doc.ActiveSheet);
            }
        }

        /// <summary>
        /// Get a sheet from its name.
        /// </summary>
        public ICadDrawingSheet get_Sheet(string sheetName)
        {
            DocumentCheck();
            try
            {
                Sheet sheet = m_doc.Sheets[sheetName];
                return LookUpSheet(sheet);
            }
            catch (ArgumentException)
            {
                // The sheet indexer reports an unknown name as ArgumentException; it is rethrown
                // with a message naming the sheet.
                throw new ArgumentException(string.Format(
                    CultureInfo.CurrentCulture, ExceptionMsgs.DrawingSheetNotFound,
                    "ThisDrawing.Sheet",
                    sheetName));
            }
        }

        /// <summary>
        /// The resource file to be used when searching for title blocks and borders.
        /// </summary>
        public string ResourceFileName
        {
            get { return m_resourceFileName; }
            set { this.m_resourceFileName = value; }
        }

        /// <summary>
        /// Passed on to the title block and border operations of the sheets.
        /// </summary>
        public bool KeepExtraResources
        {
            get { return this.m_keepExtraResources; }
            set { this.m_keepExtraResources = value; }
        }

        public DrawingDocument Document
        { get { DocumentCheck(); return m_doc; } }

        /// <summary>
        /// The first model document referenced by a view of the drawing.
        /// </summary>
        public Document ModelDocument
        {
            get
            {
                DocumentCheck();
                return CadDoc.GetModelDocument(this.m_doc);
            }
        }

        /// <summary>
        /// The factory document of the model document.
        /// </summary>
        public Document ModelFactoryDocument
        {
            get
            {
                // Has no DocumentCheck of its own; it relies on the one in ModelDocument.
                return ModelStateUtils.GetFactoryDocument(this.ModelDocument);
            }
        }

        private CadDrawingSheet LookUpSheet(Sheet sheet)
        {
            CadDrawingSheet o;
            if (m_cadSheets.TryGetValue(sheet, out o))
            {
                return o;
            }
            o = new CadDrawingSheet(this, sheet, this.m_app);
            m_cadSheets[sheet] = o;
            return o;
        }

        public void DocumentCheck()
        {
            // A document whose display name is empty would not be caught here, as the test is on
            // the stored name.
            if (!string.IsNullOrEmpty(m_failedInitDoc))
            {
                // ThisDrawing was not initialized because the passed in document was not a drawing document,
                // so throw an exception
                throw new ArgumentException(
                    string.Format(
                        CultureInfo.CurrentCulture, ExceptionMsgs.DocumentIsNotADrawing,
                        CallingObjectName, m_failedInitDoc));
            }
        }
    }
}
