// Stand-in for the Inventor server as the API shows it (InventorServerObject, InventorServer, Application)
// and the services hung on it that 001, 019 and 020 call: Documents, SoftwareVersion, TransientGeometry,
// DesignProjectManager, FileManager and LanguageTools. One in-process server over in-memory documents.
using System;
using System.Collections.Generic;
using System.IO;

namespace Inventor
{
    public partial interface InventorServerObject
    {
        Documents Documents { get; }
        SoftwareVersion SoftwareVersion { get; }
        TransientGeometry TransientGeometry { get; }
        DesignProjectManager DesignProjectManager { get; }
        FileManager FileManager { get; }
    }

    public partial interface InventorServer : InventorServerObject
    {
        LanguageTools LanguageTools { get; }
        int Locale { get; }
    }

    public partial interface Application : InventorServer
    {
        string LanguageCode { get; }
        bool SilentOperation { get; set; }
    }

    /// <summary>The stand-in server: what InventorUtilities.LoadInventorServer hands back.</summary>
    public partial class InventorServerStandIn : Application
    {
        /// <summary>The version of this stand-in (2026); galvelin.c reports the same engine as installed.</summary>
        public const int MajorVersion = 30, MinorVersion = 0;

        public InventorServerStandIn(string installPath, string languageCode)
        {
            InstallPath = installPath;
            LanguageCode = languageCode;
            Documents = new Documents(this);
            DesignProjectManager = new DesignProjectManager();
            FileManager = new FileManager();
        }

        public string InstallPath { get; }
        public Documents Documents { get; }
        public SoftwareVersion SoftwareVersion { get; } = new SoftwareVersion(MajorVersion, MinorVersion);
        public TransientGeometry TransientGeometry { get; } = new TransientGeometry();
        public DesignProjectManager DesignProjectManager { get; }
        public FileManager FileManager { get; }
        public LanguageTools LanguageTools { get; } = new LanguageTools();
        public int Locale => new System.Globalization.CultureInfo(LanguageCode).LCID;
        public string LanguageCode { get; }
        public bool SilentOperation { get; set; }
    }

    public partial class SoftwareVersion
    {
        public SoftwareVersion(int major, int minor) { Major = major; Minor = minor; }

        public int Major { get; }
        public int Minor { get; }

        /// <summary>The release year, e.g. "2026" for major version 30.</summary>
        public string DisplayVersion => Minor == 0 ? (Major + 1996).ToString() : (Major + 1996) + "." + Minor;

        public string DisplayName => "Inventor Server stand-in " + DisplayVersion;
    }

    public partial class Documents
    {
        private readonly InventorServerStandIn m_server;
        private readonly List<Document> m_open = new List<Document>();
        private readonly Dictionary<DocumentTypeEnum, int> m_counters = new Dictionary<DocumentTypeEnum, int>();

        internal Documents(InventorServerStandIn server) { m_server = server; }

        public int Count => m_open.Count;

        /// <summary>A new, unsaved document of the type: Part1, Assembly1, Drawing1, ...</summary>
        public Document Add(DocumentTypeEnum documentType, string templateFileName = "", bool createVisible = true)
        {
            Document doc = Document.Create(documentType, m_server);
            m_counters.TryGetValue(documentType, out int n);
            m_counters[documentType] = ++n;
            doc.m_displayName = (documentType == DocumentTypeEnum.kPartDocumentObject ? "Part"
                : documentType == DocumentTypeEnum.kAssemblyDocumentObject ? "Assembly" : "Drawing") + n;
            m_open.Add(doc);
            return doc;
        }

        /// <summary>Opens a file that a stand-in document was saved to; an open document is handed back as is.</summary>
        public Document Open(string fullDocumentName, bool openVisible = true)
        {
            string fullName = Path.GetFullPath(fullDocumentName);
            Document doc = m_open.Find(d => string.Equals(d.FullFileName, fullName, StringComparison.OrdinalIgnoreCase));
            if (doc != null) return doc;
            doc = DocumentFile.Read(fullName, m_server);
            m_open.Add(doc);
            return doc;
        }

        internal void Close(Document doc) => m_open.Remove(doc);
    }

    public partial class DesignProjectManager
    {
        public DesignProject ActiveDesignProject { get; set; } = new DesignProject();
    }

    /// <summary>The default project: no project file, the current folder as its workspace, no libraries.</summary>
    public partial class DesignProject
    {
        public string FullFileName { get; set; } = string.Empty;
        public string WorkspacePath { get; set; } = Environment.CurrentDirectory;
        public ProjectPaths LibraryPaths { get; } = new ProjectPaths();
    }

    public partial class ProjectPaths : InventorCollection<ProjectPath> { }

    public partial class ProjectPath
    {
        public ProjectPath(string path) { Path = path; }
        public string Path { get; set; }
    }

    public partial class FileManager
    {
        /// <summary>True for a .dwg file that holds a stand-in drawing.</summary>
        public bool IsInventorDWG(string fullFileName) =>
            DocumentFile.ReadType(fullFileName) == DocumentTypeEnum.kDrawingDocumentObject;
    }

    /// <summary>Names of the primary model state: the current one and the bracketed form.</summary>
    public partial class LanguageTools
    {
        public string CurrentPrimaryModelStateString => "Primary";

        public bool IsValidPrimaryModelState(string name) =>
            string.Equals(name, "Primary", StringComparison.OrdinalIgnoreCase) ||
            string.Equals(name, "[Primary]", StringComparison.OrdinalIgnoreCase);
    }
}
