// Stand-in for the Inventor API's documents (part, assembly, drawing) and the model side that 001, 010,
// 019 and 020 call: units, property sets, component definitions, occurrences, model states, user
// coordinate systems, work planes and points, the BIM component and its RFA/RVT exports.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;

namespace Inventor
{
    public partial class _Document
    {
        /// <summary>The version of the server that last saved the document (this one, for a new document).</summary>
        public SoftwareVersion SoftwareVersionSaved { get; internal set; }
    }

    public partial class Document : _Document
    {
        internal string m_displayName;
        internal readonly InventorServerStandIn m_server;

        internal Document(DocumentTypeEnum type, InventorServerStandIn server)
        {
            DocumentType = type;
            m_server = server;
            SoftwareVersionSaved = server.SoftwareVersion;
        }

        internal static Document Create(DocumentTypeEnum type, InventorServerStandIn server)
        {
            switch (type)
            {
                case DocumentTypeEnum.kPartDocumentObject: return new PartDocument(server);
                case DocumentTypeEnum.kAssemblyDocumentObject: return new AssemblyDocument(server);
                case DocumentTypeEnum.kDrawingDocumentObject: return new DrawingDocument(server);
                default: throw new ArgumentException("The parameter is incorrect: " + type);
            }
        }

        public DocumentTypeEnum DocumentType { get; }

        /// <summary>The server that holds the document.</summary>
        public object Parent => m_server;

        public string FullFileName { get; internal set; } = string.Empty;

        public string DisplayName => string.IsNullOrEmpty(FullFileName) ? m_displayName : Path.GetFileNameWithoutExtension(FullFileName);

        public bool Dirty { get; set; }

        public bool RequiresUpdate { get; set; }

        /// <summary>
        /// This only clears the flag and recomputes nothing, whereas Inventor's Update brings the
        /// document's geometry and dependents up to date.
        /// </summary>
        public void Update() => RequiresUpdate = false;

        public UnitsOfMeasure UnitsOfMeasure { get; } = new UnitsOfMeasure();

        public PropertySets PropertySets { get; } = new PropertySets();

        /// <summary>The name of the active model state; drawings have none.</summary>
        public string ModelStateName => ModelStatesOrNull?.ActiveModelState.Name ?? string.Empty;

        internal virtual ModelStates ModelStatesOrNull => null;

        /// <summary>Writes the document to the file; unless saveCopyAs, the document then is that file.</summary>
        public void SaveAs(string fileName, bool saveCopyAs)
        {
            string fullName = Path.GetFullPath(fileName);
            DocumentFile.Write(this, fullName);
            if (!saveCopyAs)
            {
                FullFileName = fullName;
                Dirty = false;
            }
        }

        public void Save()
        {
            if (string.IsNullOrEmpty(FullFileName)) throw new InvalidOperationException(DisplayName + " has never been saved: use SaveAs.");
            DocumentFile.Write(this, FullFileName);
            Dirty = false;
        }

        /// <summary>Closes the document when the caller no longer needs it.</summary>
        public void ReleaseReference() => m_server.Documents.Close(this);
    }

    public partial class PartDocument : Document
    {
        internal PartDocument(InventorServerStandIn server) : base(DocumentTypeEnum.kPartDocumentObject, server)
        {
            ComponentDefinition = new PartComponentDefinition(this);
        }

        public PartComponentDefinition ComponentDefinition { get; }

        internal override ModelStates ModelStatesOrNull => ComponentDefinition.ModelStates;
    }

    public partial class AssemblyDocument : Document
    {
        internal AssemblyDocument(InventorServerStandIn server) : base(DocumentTypeEnum.kAssemblyDocumentObject, server)
        {
            ComponentDefinition = new AssemblyComponentDefinition(this);
        }

        public AssemblyComponentDefinition ComponentDefinition { get; }

        internal override ModelStates ModelStatesOrNull => ComponentDefinition.ModelStates;
    }

    /// <summary>Length conversions; the database length unit is the centimetre.</summary>
    public partial class UnitsOfMeasure
    {
        public UnitsTypeEnum LengthUnits { get; set; } = UnitsTypeEnum.kMillimeterLengthUnits;

        public double ConvertUnits(double value, UnitsTypeEnum inputUnits, UnitsTypeEnum outputUnits) =>
            value * Centimetres(inputUnits) / Centimetres(outputUnits);

        private static double Centimetres(UnitsTypeEnum units)
        {
            switch (units)
            {
                case UnitsTypeEnum.kDatabaseLengthUnits:
                case UnitsTypeEnum.kCentimeterLengthUnits: return 1.0;
                case UnitsTypeEnum.kMillimeterLengthUnits: return 0.1;
                case UnitsTypeEnum.kInchLengthUnits: return 2.54;
                // Meters, feet and every non-length unit, such as an angle or a mass unit, throw
                // here, whereas Inventor's ConvertUnits also converts those.
                default: throw new ArgumentException("Not a length unit: " + units);
            }
        }
    }

    /// <summary>Every document has the four standard sets, found by name or display name.</summary>
    public partial class PropertySets : InventorCollection<PropertySet>
    {
        public PropertySets()
        {
            Add(new PropertySet("Inventor Summary Information", "Summary"));
            Add(new PropertySet("Inventor Document Summary Information", "Document Summary"));
            Add(new PropertySet("Design Tracking Properties", "Project"));
            Add(new PropertySet("Inventor User Defined Properties", "Custom"));
        }

        public PropertySet this[object index] => Find(index);

        protected override string NameOf(PropertySet item) => item.Name;

        public bool PropertySetExists(string name, out object propertySet)
        {
            propertySet = m_items.FirstOrDefault(s => s.Name == name || s.DisplayName == name);
            return propertySet != null;
        }
    }

    public partial class PropertySet
    {
        public PropertySet(string name, string displayName) { Name = name; DisplayName = displayName; }
        public string Name { get; }
        public string DisplayName { get; }
    }

    public partial class ComponentDefinition
    {
        internal ComponentDefinition(Document document)
        {
            m_document = document;
            ModelStates = new ModelStates(document);
            foreach (string name in new[] { "YZ Plane", "XZ Plane", "XY Plane" }) WorkPlanes.Add(new WorkPlane(name));
        }

        private readonly Document m_document;

        /// <summary>The document that holds the definition (null for a virtual component).</summary>
        public object Document => m_document;

        public ModelStates ModelStates { get; }

        /// <summary>Documents of the stand-in hold their model states themselves: each is a factory.</summary>
        public bool IsModelStateFactory => m_document != null;

        /// <summary>
        /// This is fixed at false, whereas in Inventor a definition in a model state member
        /// document gives true.
        /// </summary>
        public bool IsModelStateMember => false;

        public UserCoordinateSystems UserCoordinateSystems { get; } = new UserCoordinateSystems();

        public WorkPlanes WorkPlanes { get; } = new WorkPlanes();

        public BIMComponent BIMComponent => new BIMComponent(m_document);
    }

    public partial class PartComponentDefinition : ComponentDefinition
    {
        internal PartComponentDefinition(Document document) : base(document) { }
    }

    public partial class AssemblyComponentDefinition : ComponentDefinition
    {
        internal AssemblyComponentDefinition(AssemblyDocument document) : base(document)
        {
            RevitExports = new RevitExports(document);
        }

        public ComponentOccurrences Occurrences { get; } = new ComponentOccurrences();

        public RevitExports RevitExports { get; }
    }

    /// <summary>A component with no file of its own.</summary>
    public partial class VirtualComponentDefinition : ComponentDefinition
    {
        public VirtualComponentDefinition() : base(null) { }
    }

    public partial class ComponentOccurrences : InventorCollection<ComponentOccurrence>
    {
        public ComponentOccurrence this[object index] => Find(index);

        protected override string NameOf(ComponentOccurrence item) => item.Name;
    }

    public partial class ComponentOccurrencesEnumerator : InventorCollection<ComponentOccurrence>
    {
        internal ComponentOccurrencesEnumerator(IEnumerable<ComponentOccurrence> items) { m_items.AddRange(items); }
    }

    public partial class ComponentOccurrence
    {
        public ComponentOccurrence(string name, ComponentDefinition definition, Matrix transformation)
        {
            Name = name;
            Definition = definition;
            Transformation = transformation ?? new Matrix();
        }

        public string Name { get; set; }
        public ComponentDefinition Definition { get; }
        public Matrix Transformation { get; set; }
        public bool Suppressed { get; set; }

        /// <summary>The occurrences inside a sub-assembly; null for a part.</summary>
        public ComponentOccurrencesEnumerator SubOccurrences =>
            Definition is AssemblyComponentDefinition asm ? new ComponentOccurrencesEnumerator(asm.Occurrences.Items) : null;

        private string m_activeModelState;

        /// <summary>The model state of the referenced document that this occurrence shows.</summary>
        public string ActiveModelState
        {
            get => m_activeModelState ?? Definition.ModelStates.ActiveModelState?.Name;
            set
            {
                if (Suppressed) throw new InvalidOperationException(Name + " is suppressed.");
                if (!Definition.IsModelStateFactory || Definition.ModelStates.Items.All(ms => ms.Name != value))
                    throw new ArgumentException("No model state " + value + " in " + Name);
                m_activeModelState = value;
            }
        }
    }

    public partial class ModelStates : InventorCollection<ModelState>
    {
        private readonly Document m_document;
        private MemberEditScopeEnum m_memberEditScope = MemberEditScopeEnum.kEditActiveMember;
        private ObjectCollection m_inEdit;

        internal ModelStates(Document document)
        {
            m_document = document;
            m_items.Add(ActiveModelState = new ModelState(this, "Primary", ModelStateTypeEnum.kPrimaryModelState));
        }

        public ModelState this[object index] => Find(index);

        protected override string NameOf(ModelState item) => item.Name;

        public ModelState ActiveModelState { get; internal set; }

        /// <summary>A new model state, made active as in the host.</summary>
        public ModelState Add(string name, ModelStateTypeEnum type = ModelStateTypeEnum.kCustomModelState)
        {
            if (m_items.Any(ms => ms.Name == name)) throw new ArgumentException("A model state named " + name + " exists.");
            var state = new ModelState(this, name, type);
            m_items.Add(state);
            state.Activate();
            return state;
        }

        public MemberEditScopeEnum MemberEditScope
        {
            get => m_memberEditScope;
            set { m_memberEditScope = value; if (value != MemberEditScopeEnum.kEditChosenMembers) m_inEdit = null; }
        }

        /// <summary>The states that edits go to; setting it chooses them (kEditChosenMembers).</summary>
        public ObjectCollection ModelStatesInEdit
        {
            get
            {
                if (m_inEdit != null) return m_inEdit;
                var states = new ObjectCollection();
                foreach (ModelState ms in m_memberEditScope == MemberEditScopeEnum.kEditAllMembers ? m_items : new List<ModelState> { ActiveModelState })
                    states.Add(ms);
                return states;
            }
            set { m_inEdit = value; m_memberEditScope = MemberEditScopeEnum.kEditChosenMembers; }
        }

        internal Document Document => m_document;
    }

    public partial class ModelState
    {
        private readonly ModelStates m_owner;

        internal ModelState(ModelStates owner, string name, ModelStateTypeEnum type)
        {
            m_owner = owner;
            Name = name;
            ModelStateType = type;
        }

        public string Name { get; set; }
        public ModelStateTypeEnum ModelStateType { get; }

        public void Activate()
        {
            m_owner.ActiveModelState = this;
            if (m_owner.Document != null) m_owner.Document.Dirty = true;
        }
    }

    public partial class UserCoordinateSystems : InventorCollection<UserCoordinateSystem>
    {
        public UserCoordinateSystem this[object index] => Find(index);

        protected override string NameOf(UserCoordinateSystem item) => item.Name;
    }

    public partial class UserCoordinateSystem
    {
        public UserCoordinateSystem(string name, Matrix transformation)
        {
            Name = name;
            Transformation = transformation;
        }

        public string Name { get; set; }
        public Matrix Transformation { get; set; }
        public WorkPlane XYPlane { get; } = new WorkPlane("XY Plane");
        public WorkPlane XZPlane { get; } = new WorkPlane("XZ Plane");
        public WorkPlane YZPlane { get; } = new WorkPlane("YZ Plane");
    }

    /// <summary>The origin planes: 1 = YZ, 2 = XZ, 3 = XY.</summary>
    public partial class WorkPlanes : InventorCollection<WorkPlane>
    {
        public WorkPlane this[object index] => Find(index);

        protected override string NameOf(WorkPlane item) => item.Name;
    }

    public partial class WorkPlane
    {
        public WorkPlane(string name) { Name = name; }
        public string Name { get; set; }
    }

    public partial class WorkPoint
    {
        public WorkPoint(Point point) { Point = point; }
        public Point Point { get; set; }
        public ObjectTypeEnum Type => ObjectTypeEnum.kWorkPointObject;
    }

    public partial class WorkPointProxy
    {
        public WorkPointProxy(Point point, ComponentOccurrence containingOccurrence) { Point = point; ContainingOccurrence = containingOccurrence; }
        public Point Point { get; set; }
        public ComponentOccurrence ContainingOccurrence { get; }
        public ObjectTypeEnum Type => ObjectTypeEnum.kWorkPointProxyObject;
    }

    public partial class Vertex
    {
        public Vertex(Point point) { Point = point; }
        public Point Point { get; set; }
        public ObjectTypeEnum Type => ObjectTypeEnum.kVertexObject;
    }

    public partial class VertexProxy
    {
        public VertexProxy(Point point, ComponentOccurrence containingOccurrence) { Point = point; ContainingOccurrence = containingOccurrence; }
        public Point Point { get; set; }
        public ComponentOccurrence ContainingOccurrence { get; }
        public ObjectTypeEnum Type => ObjectTypeEnum.kVertexProxyObject;
    }

    /// <summary>An edge of a component seen in an assembly: the model geometry of a drawing curve.</summary>
    public partial class EdgeProxy
    {
        public EdgeProxy(ComponentOccurrence containingOccurrence) { ContainingOccurrence = containingOccurrence; }
        public ComponentOccurrence ContainingOccurrence { get; }
    }

    /// <summary>A material or appearance asset.</summary>
    public partial class Asset
    {
        public Asset(string name) { Name = name; }
        public string Name { get; }
    }

    public partial class DocumentDescriptor
    {
        public DocumentDescriptor(Document referencedDocument) { ReferencedDocument = referencedDocument; }
        public object ReferencedDocument { get; }
    }

    /// <summary>Exports a part or an assembly as a building component (a family file).</summary>
    public partial class BIMComponent
    {
        private readonly Document m_document;

        internal BIMComponent(Document document) { m_document = document; }

        public void ExportBuildingComponent(string fullFileName) =>
            DocumentFile.WriteExport(m_document, fullFileName, "Building component (RFA)");
    }

    public partial class RevitExports
    {
        private readonly AssemblyDocument m_document;

        internal RevitExports(AssemblyDocument document) { m_document = document; }

        public RevitExportDefinition CreateDefinition() => new RevitExportDefinition();

        /// <summary>Writes the project file that the definition names (Location and FileName).</summary>
        public void Add(RevitExportDefinition definition)
        {
            if (string.IsNullOrEmpty(definition.Location) || string.IsNullOrEmpty(definition.FileName))
                throw new ArgumentException("The export needs a Location and a FileName.");
            DocumentFile.WriteExport(m_document, Path.Combine(definition.Location, definition.FileName),
                "Project (RVT), " + definition.Structure + (definition.EnableUpdating ? ", updating" : string.Empty));
        }
    }

    public partial class RevitExportDefinition
    {
        public string Location { get; set; }
        public string FileName { get; set; }
        public RevitExportStructureTypeEnum Structure { get; set; } = RevitExportStructureTypeEnum.kAllInOneElementStructure;
        public bool EnableUpdating { get; set; } = true;
    }
}
