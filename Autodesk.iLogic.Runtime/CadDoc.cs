namespace Autodesk.iLogic.Runtime
{
    using System;
    using System.IO;
    using System.Diagnostics;
    using System.Globalization;
    using Inventor;
    using Autodesk.iLogic.Runtime.Resources;
    using Autodesk.iLogic.Interfaces;

    /// <summary>
    /// Used to encapsulate a Document - and a few other Inventor objects - so that extra functions and commands can be applied.
    /// </summary>
    public sealed class CadDoc : Autodesk.iLogic.Interfaces.ICadDoc
    {
        /// <summary>
        /// Never null per the Document property contract; most members dereference it without
        /// checking.
        /// </summary>
        private readonly Document m_doc;
        private InventorServerObject m_server;
        private IGeometry m_geometry;

        public delegate NamedEntities CreateNamedEntitiesDelegate(Document doc);

        /// <summary>
        /// Must be assigned before NamedEntities is read, otherwise that property fails on a null
        /// delegate.
        /// </summary>
        public static CreateNamedEntitiesDelegate CreateNamedEntities;

        // This argument is used in order to produce nice error messages.
        private const string ModelStateCaller = "ThisDoc.ActiveModelState";

        public CadDoc(Document doc)
        {
            this.m_doc = doc;
        }

        /// <summary>
        /// When app is not an InventorServerObject the server stays null and is later taken from
        /// the document's Parent.
        /// </summary>
        public CadDoc(Document doc, Application app)
            : this(doc, app as InventorServerObject) { }

        public CadDoc(Document doc, InventorServer server)
            : this(doc, (InventorServerObject)server) { }

        public CadDoc(Document doc, InventorServerObject server)
        {
            this.m_doc = doc;
            this.m_server = server;
        }

        /// <summary>
        /// Gets the Inventor document.  The result cannot be null, but could be a document of non-DWG, -IDW, -IPT, -IAM type.
        /// </summary>
        public Document Document
        { get { return this.m_doc; } }

        public Document FactoryDocument
        { get { return ModelStateUtils.GetFactoryDocument(this.m_doc); } }

        public Document ModelDocument
        {
            get
            {
                return (this.m_doc.DocumentType == DocumentTypeEnum.kDrawingDocumentObject
                            ? GetModelDocument(this.m_doc as DrawingDocument)
                            : this.m_doc);
            }
        }

        /// <summary>
        /// Resolved lazily from the document's Parent on first use and cached; if Parent is not an
        /// InventorServerObject this stays null and is retried on each call.
        /// </summary>
        private InventorServerObject InventorServerObject
        {
            get
            {
                if (this.m_server != null)
                {
                    return this.m_server;
                }

                this.m_server = this.m_doc.Parent as InventorServerObject;
                return this.m_server;
            }
        }

        /// <summary>
        /// Get the document name.
        /// </summary>
        /// <param name="withExtension">Include or exclude the file extension.</param>
        public string get_FileName(bool withExtension)
        {
            string fullFileName = this.Document.FullFileName;
            // Unsaved documents have no full file name, so an empty string is returned instead of
            // letting Path throw or return null.
            if (string.IsNullOrEmpty(fullFileName)) { return string.Empty; }
            if (!withExtension) // name without extension
            {
                return System.IO.Path.GetFileNameWithoutExtension(fullFileName);
            }
            return System.IO.Path.GetFileName(fullFileName); // name with extension
        }

        /// <summary>
        /// Get the document name.
        /// </summary>
        public string get_FileName()
        {
            return get_FileName(false);
        }

        /// <summary>
        /// Gets the directory path of the file.  The result does not contain a trailing backslash "\" character.
        /// </summary>
        public string Path
        {
            get
            {
                string fullFileName = this.Document.FullFileName;
                // No trailing backslash: for "C:\Work\Part1.ipt" this gives "C:\Work".
                return string.IsNullOrEmpty(fullFileName) ? string.Empty : System.IO.Path.GetDirectoryName(fullFileName);
            }
        }

        /// <summary>
        /// Get the complete path and document name.
        /// </summary>
        /// <param name="withExtension">Include or exclude the file extension.</param>
        public string get_PathAndFileName(bool withExtension)
        {
            // Checked before combining so an unsaved document yields an empty string instead of
            // just the file name.
            if (string.IsNullOrEmpty(this.Document.FullFileName)) { return string.Empty; }
            // For "C:\Work\Part1.ipt" without extension this gives "C:\Work\Part1".
            return System.IO.Path.Combine(this.Path, this.get_FileName(withExtension));
        }

        /// <summary>
        /// Get the complete path and document name.  Excludes the file extension.
        /// </summary>
        public string get_PathAndFileName()
        {
            return get_PathAndFileName(false);
        }

        /// <summary>
        /// Gets the directory of the workspace/project.  The result does not contain a trailing backslash "\" character.
        /// </summary>
        public string WorkspacePath
        {
            get
            {
                // The DesignProjectManager does not have a UI, so it works in an ActiveX server as well.
                return InventorServerObject.DesignProjectManager.ActiveDesignProject.WorkspacePath;
            }
            // Support the property in Ilogic by allowing a set that does nothing
            set { }
        }

        /// <summary>
        /// Access the geometry of the document.
        /// </summary>
        public IGeometry Geometry
        {
            get
            {
                if (this.m_geometry == null)
                {
                    // Uses m_server directly, so it can be null here when the single-argument
                    // constructor was used and the lazy server lookup has not run.
                    this.m_geometry = new Geometry(this.m_doc, m_server);
                }
                return this.m_geometry;
            }
        }

        /// <summary>
        /// Gets the full file name of the document with its extension changed.
        /// </summary>
        public string ChangeExtension(string extension)
        {
            // Unlike the other name helpers, an unsaved document's empty name is passed straight
            // to Path.ChangeExtension.
            return System.IO.Path.ChangeExtension(this.m_doc.FullFileName, extension);
        }

        /// <summary>
        /// This will save edits on the Document.
        /// It's important to be aware that this procedure has potential to iympact other running processes because 
        /// a document save forces a regeneration within Inventor.
        /// </summary>
        public void Save()
        {
            // Saving forces a regeneration, so it is refused while a parameter change is being
            // processed.
            if (Autodesk.iLogic.Runtime.StackTraceUtil.RunningUnderParameterChange())
            {
                throw new ArgumentException(string.Format(
                    CultureInfo.CurrentCulture,
                    ExceptionMsgs.CannotSaveTriggeredByParameterChange, "ThisDoc.Save"));
            }

            this.m_doc.Save();
        }

        public Process Launch(string fileName)
        {
            // Relative names are resolved against the document's location before any existence
            // check.
            string absFileName = FileUtil.AbsoluteFileNameRelativeToDoc(fileName, this.m_doc, this.InventorServerObject, true);
            if (FileUtil.IsInventorFilename(absFileName, this.InventorServerObject))
            {
                string name;
                // The split strips the part after the file name from an Inventor file name, so
                // File.Exists tests only the file on disk while Open receives the full name.
                if (File.Exists(FileUtil.SplitInventorFileName(absFileName, out name)))
                {
                    this.InventorServerObject.Documents.Open(absFileName);
                    // Inventor files open inside the running process, so the current process is
                    // returned rather than a new one.
                    return Process.GetCurrentProcess();
                }
                // Throws, so control never falls through to the final lines from here.
                ThrowFileNotFound(fileName);
            }
            else
            {
                // Only listed extensions may be handed to the shell, and the check happens before
                // the existence test.
                if (!FileUtil.IsAllowedExtension(System.IO.Path.GetExtension(absFileName)))
                {
                    throw new ArgumentException(string.Format(
                        CultureInfo.CurrentCulture, ExceptionMsgs.ThisDocLaunchExtensionNotSupported,
                        "ThisDoc.Launch", fileName));
                }
                else if (File.Exists(absFileName))
                {
                    try
                    {
                        // UseShellExecute lets Windows pick the associated application for a
                        // document file.
                        var startInfo = new ProcessStartInfo(absFileName) { UseShellExecute = true };
                        if (Environment.OSVersion.Platform == PlatformID.Unix) startInfo = new ProcessStartInfo("xdg-open", "\"" + absFileName + "\"");
                        return Process.Start(startInfo);
                    }
                    catch (Exception ex)
                    {
                        // The original message is appended so the script author sees why the shell
                        // could not start the file.
                        throw new ArgumentException(string.Format(
                            CultureInfo.CurrentCulture, ExceptionMsgs.ThisDocLaunchError,
                            "ThisDoc.Launch", fileName) + Environment.NewLine + ex.Message, ex);
                    }
                }
            }
            ThrowFileNotFound(fileName);
            // Unreachable because ThrowFileNotFound always throws, but the compiler requires a
            // return.
            return null;
        }

        private static void ThrowFileNotFound(string fileName)
        {
            throw new FileNotFoundException(string.Format(
                CultureInfo.CurrentCulture, ExceptionMsgs.ThisDocLaunchFileNotFound, "ThisDoc.Launch", fileName), fileName);
        }

        /// <summary>
        /// Returns the model of the first view, scanning sheets in order, that has a referenced
        /// document; a drawing with no such view yields null.
        /// </summary>
        internal static Document GetModelDocument(DrawingDocument drawingDoc)
        {
            foreach (Sheet sheet in drawingDoc.Sheets)
            {
                foreach (DrawingView view in sheet.DrawingViews)
                {
                    if (view.ReferencedDocumentDescriptor != null)
                    {
                        return view.ReferencedDocumentDescriptor.ReferencedDocument as Document;
                    }
                }
            }
            return null;
        }

        public NamedEntities NamedEntities
        {
            get
            {
                switch (this.m_doc.DocumentType)
                {
                    case DocumentTypeEnum.kAssemblyDocumentObject:
                    case DocumentTypeEnum.kPartDocumentObject:
                        return CreateNamedEntities(this.m_doc);
                    default:
                        // Named entities exist only for parts and assemblies; drawings and other
                        // types throw.
                        throw new NotImplementedException();
                }
            }
        }

        /// <summary>
        /// Gets or sets the active model state name by name.
        /// </summary>
        public string ActiveModelState
        {
            get
            {
                return ModelStateOperations.GetActiveModelStateName(this.m_doc, ModelStateCaller);
            }
            set
            {
                // Only an InventorServer is passed on; a null or other server object arrives as
                // null.
                ModelStateOperations.SetActiveModelStateName(this.m_doc, value, this.InventorServerObject as InventorServer, ModelStateCaller);
            }
        }
    }

    /// <summary>
    /// Exposes iLogic-exclusive features of CadDoc's internals.
    /// </summary>
    public class DocumentUtils
    {
        /// <summary>
        /// Gets the document name if the document has not been saved to disk yet, or the filename (sans path) of a
        /// document once it has been saved.
        /// </summary>
        public static string DisplayNameExt(Document doc)
        {
            string fullFileName = doc.FullFileName;
            // An unsaved document has no file name, so its display name is used instead.
            if (string.IsNullOrEmpty(fullFileName)) { return doc.DisplayName; }
            return System.IO.Path.GetFileName(fullFileName);
        }
    }
}
