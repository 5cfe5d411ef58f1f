// Stand-in for the Inventor API's drawings as 020 calls them: sheets and their sizes, title blocks and
// borders with prompted entries, layers, drawing views and their curves, balloons with leaders and the
// parts they point at, and the tables on a sheet. Lengths are in database units (cm).
using System;
using System.Collections.Generic;
using System.Linq;
using System.Text.RegularExpressions;

namespace Inventor
{
    public partial class _DrawingDocument : Document
    {
        internal _DrawingDocument(InventorServerStandIn server) : base(DocumentTypeEnum.kDrawingDocumentObject, server)
        {
            UnitsOfMeasure.LengthUnits = UnitsTypeEnum.kMillimeterLengthUnits;
            StylesManager = new DrawingStylesManager(this);
            StylesManager.Layers.Add(new Layer(StylesManager.Layers, "Balloon"));
        }

        public Sheets Sheets { get; } = new Sheets();

        public Sheet ActiveSheet { get; internal set; }

        public DrawingSettings DrawingSettings { get; } = new DrawingSettings();

        public DrawingStylesManager StylesManager { get; }

        public BorderDefinitions BorderDefinitions { get; } = new BorderDefinitions();

        public TitleBlockDefinitions TitleBlockDefinitions { get; } = new TitleBlockDefinitions();

        /// <summary>A new, empty sheet of the given size.</summary>
        internal Sheet AddSheet(string name, DrawingSheetSizeEnum size, PageOrientationTypeEnum orientation, double width, double height)
        {
            var sheet = new Sheet(this, name) { Orientation = orientation };
            sheet.Width = width;
            sheet.Height = height;
            sheet.Size = size;
            Sheets.Add(sheet);
            if (ActiveSheet == null) ActiveSheet = sheet;
            return sheet;
        }
    }

    /// <summary>A new drawing has the default border, one title block with two prompted entries, and one A3 sheet.</summary>
    public partial class DrawingDocument : _DrawingDocument
    {
        internal DrawingDocument(InventorServerStandIn server) : this(server, true) { }

        internal DrawingDocument(InventorServerStandIn server, bool withTemplate) : base(server)
        {
            if (!withTemplate) return;
            BorderDefinitions.Add(new BorderDefinition(this, "Default Border", true));
            var titleBlock = new TitleBlockDefinition(this, "Title Block");
            titleBlock.Sketch.TextBoxes.Add(new TextBox("<Prompt ReadOnlyUniqueID='1'>TITLE</Prompt>"));
            titleBlock.Sketch.TextBoxes.Add(new TextBox("<Prompt ReadOnlyUniqueID='2'>DRAWN BY</Prompt>"));
            TitleBlockDefinitions.Add(titleBlock);
            Sheet sheet = AddSheet("Sheet:1", DrawingSheetSizeEnum.kA3DrawingSheetSize, PageOrientationTypeEnum.kLandscapePageOrientation, 42.0, 29.7);
            sheet.AddDefaultBorder();
            sheet.AddTitleBlock(titleBlock);
        }
    }

    public partial class DrawingSettings
    {
        public bool PreserveOrphanedAnnotations { get; set; }
    }

    public partial class DrawingStylesManager
    {
        internal DrawingStylesManager(_DrawingDocument document) { Layers = new LayersEnumerator(document); }
        public LayersEnumerator Layers { get; }
    }

    public partial class LayersEnumerator : InventorCollection<Layer>
    {
        internal LayersEnumerator(_DrawingDocument document) { Document = document; }
        internal _DrawingDocument Document { get; }

        public Layer this[object index] => Find(index);

        protected override string NameOf(Layer item) => item.Name;
    }

    /// <summary>A layer; its internal name is "1:" + the name it was made with + "\n".</summary>
    public partial class Layer
    {
        private readonly LayersEnumerator m_owner;

        internal Layer(LayersEnumerator owner, string name)
        {
            m_owner = owner;
            Name = name;
            InternalName = "1:" + name + "\n";
        }

        public string Name { get; set; }
        public string InternalName { get; }
        public bool Visible { get; set; } = true;

        /// <summary>True while a balloon of the drawing is on the layer.</summary>
        public bool InUse => m_owner.Document.Sheets.Items.Any(s => s.Balloons.Items.Any(b => b.Layer == this));

        public Layer Copy(string newName)
        {
            if (m_owner.Items.Any(l => l.Name == newName)) throw new ArgumentException("A layer named " + newName + " exists.");
            var layer = new Layer(m_owner, newName) { Visible = Visible };
            m_owner.Add(layer);
            return layer;
        }
    }

    public partial class Sheets : InventorCollection<Sheet>
    {
        public Sheet this[object index] => Find(index);

        protected override string NameOf(Sheet item) => item.Name;
    }

    public partial class Sheet
    {
        private static readonly Dictionary<DrawingSheetSizeEnum, double[]> SizesCm = new Dictionary<DrawingSheetSizeEnum, double[]>
        {
            { DrawingSheetSizeEnum.kADrawingSheetSize, new[] { 8.5 * 2.54, 11 * 2.54 } },
            { DrawingSheetSizeEnum.kBDrawingSheetSize, new[] { 11 * 2.54, 17 * 2.54 } },
            { DrawingSheetSizeEnum.kCDrawingSheetSize, new[] { 17 * 2.54, 22 * 2.54 } },
            { DrawingSheetSizeEnum.kDDrawingSheetSize, new[] { 22 * 2.54, 34 * 2.54 } },
            { DrawingSheetSizeEnum.kEDrawingSheetSize, new[] { 34 * 2.54, 44 * 2.54 } },
            { DrawingSheetSizeEnum.kFDrawingSheetSize, new[] { 28 * 2.54, 40 * 2.54 } },
            { DrawingSheetSizeEnum.kA0DrawingSheetSize, new[] { 84.1, 118.9 } },
            { DrawingSheetSizeEnum.kA1DrawingSheetSize, new[] { 59.4, 84.1 } },
            { DrawingSheetSizeEnum.kA2DrawingSheetSize, new[] { 42.0, 59.4 } },
            { DrawingSheetSizeEnum.kA3DrawingSheetSize, new[] { 29.7, 42.0 } },
            { DrawingSheetSizeEnum.kA4DrawingSheetSize, new[] { 21.0, 29.7 } },
            { DrawingSheetSizeEnum.k9x12InDrawingSheetSize, new[] { 9 * 2.54, 12 * 2.54 } },
            { DrawingSheetSizeEnum.k12x18InDrawingSheetSize, new[] { 12 * 2.54, 18 * 2.54 } },
            { DrawingSheetSizeEnum.k18x24InDrawingSheetSize, new[] { 18 * 2.54, 24 * 2.54 } },
            { DrawingSheetSizeEnum.k24x36InDrawingSheetSize, new[] { 24 * 2.54, 36 * 2.54 } },
            { DrawingSheetSizeEnum.k30x42InDrawingSheetSize, new[] { 30 * 2.54, 42 * 2.54 } },
            { DrawingSheetSizeEnum.k36x48InDrawingSheetSize, new[] { 36 * 2.54, 48 * 2.54 } },
        };

        private readonly _DrawingDocument m_document;
        private DrawingSheetSizeEnum m_size = DrawingSheetSizeEnum.kCustomDrawingSheetSize;
        private PageOrientationTypeEnum m_orientation = PageOrientationTypeEnum.kLandscapePageOrientation;
        private double m_width, m_height;

        public Sheet(_DrawingDocument document, string name)
        {
            m_document = document;
            Name = name;
        }

        public string Name { get; set; }

        public bool IsModelSpaceSheet => false;

        /// <summary>Flags of variable and projected sheets; stand-in sheets have none.</summary>
        public int Status => 0;

        public void Activate() => m_document.ActiveSheet = this;

        /// <summary>A standard size sets the width and height, turned to the orientation.</summary>
        public DrawingSheetSizeEnum Size
        {
            get => m_size;
            set
            {
                m_size = value;
                if (SizesCm.TryGetValue(value, out double[] dims)) SetDimensions(dims[0], dims[1]);
                m_document.Dirty = true;
            }
        }

        public PageOrientationTypeEnum Orientation
        {
            get => m_orientation;
            set
            {
                m_orientation = value;
                SetDimensions(Math.Min(m_width, m_height), Math.Max(m_width, m_height));
            }
        }

        private void SetDimensions(double shortSide, double longSide)
        {
            bool portrait = m_orientation == PageOrientationTypeEnum.kPortraitPageOrientation;
            m_width = portrait ? shortSide : longSide;
            m_height = portrait ? longSide : shortSide;
        }

        /// <summary>Setting the width or the height makes the size custom.</summary>
        public double Width
        {
            get => m_width;
            set { m_width = value; m_size = DrawingSheetSizeEnum.kCustomDrawingSheetSize; }
        }

        public double Height
        {
            get => m_height;
            set { m_height = value; m_size = DrawingSheetSizeEnum.kCustomDrawingSheetSize; }
        }

        public TitleBlock TitleBlock { get; internal set; }

        public Border Border { get; internal set; }

        public TitleBlock AddTitleBlock(TitleBlockDefinition titleBlockDefinition,
            TitleBlockLocationEnum titleBlockLocation = TitleBlockLocationEnum.kBottomRightPosition, string[] promptStrings = null)
        {
            if (TitleBlock != null) throw new InvalidOperationException("The sheet has a title block.");
            TitleBlock = new TitleBlock(this, titleBlockDefinition, titleBlockLocation);
            TitleBlock.SetPrompts(promptStrings);
            return TitleBlock;
        }

        public Border AddBorder(BorderDefinition borderDefinition, string[] promptStrings = null)
        {
            if (Border != null) throw new InvalidOperationException("The sheet has a border.");
            Border = new Border(this, borderDefinition);
            Border.SetPrompts(promptStrings);
            return Border;
        }

        public Border AddDefaultBorder() =>
            AddBorder(m_document.BorderDefinitions.Items.FirstOrDefault(d => d.IsDefault)
                      ?? throw new InvalidOperationException("The drawing has no default border."));

        public DrawingViews DrawingViews { get; } = new DrawingViews();

        public Balloons Balloons { get; } = new Balloons();

        public PartsLists PartsLists { get; } = new PartsLists();

        public HoleTables HoleTables { get; } = new HoleTables();

        public RevisionTables RevisionTables { get; } = new RevisionTables();

        public CustomTables CustomTables { get; } = new CustomTables();

        public GeometryIntent CreateGeometryIntent(object geometry, object intent = null) => new GeometryIntent(geometry, intent);

        internal _DrawingDocument Document => m_document;
    }

    public partial class DrawingSketch
    {
        public TextBoxes TextBoxes { get; } = new TextBoxes();
    }

    public partial class TextBoxes : InventorCollection<TextBox> { }

    /// <summary>Text of a sketch; a prompted entry reads &lt;Prompt ReadOnlyUniqueID='n'&gt;prompt&lt;/Prompt&gt;.</summary>
    public partial class TextBox
    {
        public TextBox(string formattedText) { FormattedText = formattedText; }
        public string FormattedText { get; set; }

        internal int PromptId
        {
            get
            {
                Match m = Regex.Match(FormattedText, "<Prompt ReadOnlyUniqueID='(\\d+)'>");
                return m.Success ? int.Parse(m.Groups[1].Value) : -1;
            }
        }

        internal string PlainText => Regex.Replace(FormattedText, "<[^>]*>", string.Empty);
    }

    /// <summary>The definition that title blocks and borders share: a name and a sketch with text boxes.</summary>
    public abstract class SketchedDefinition
    {
        internal SketchedDefinition(_DrawingDocument document, string name) { Document = document; Name = name; }

        internal _DrawingDocument Document { get; set; }

        public string Name { get; set; }

        public DrawingSketch Sketch { get; } = new DrawingSketch();
    }

    /// <summary>A placed title block or border: its definition and the answers to its prompted entries.</summary>
    public abstract class SketchedInstance
    {
        private readonly Dictionary<TextBox, string> m_results = new Dictionary<TextBox, string>();

        internal SketchedInstance(Sheet sheet) { Sheet = sheet; }

        internal Sheet Sheet { get; }

        internal abstract SketchedDefinition DefinitionBase { get; }

        public string Name => DefinitionBase.Name;

        /// <summary>The answers go to the prompted text boxes in the order of their unique ids.</summary>
        internal void SetPrompts(string[] promptStrings)
        {
            if (promptStrings == null) return;
            TextBox[] prompted = DefinitionBase.Sketch.TextBoxes.Items.Where(t => t.PromptId >= 0).OrderBy(t => t.PromptId).ToArray();
            for (int i = 0; i < prompted.Length && i < promptStrings.Length; i++) m_results[prompted[i]] = promptStrings[i];
        }

        public string GetResultText(TextBox textBox) => m_results.TryGetValue(textBox, out string text) ? text : textBox.PlainText;

        public void SetPromptResultText(TextBox textBox, string text)
        {
            if (textBox.PromptId < 0) throw new ArgumentException("The text box has no prompted entry.");
            m_results[textBox] = text;
        }

        internal void SetResults(IEnumerable<string> results)
        {
            foreach (var pair in DefinitionBase.Sketch.TextBoxes.Items.Zip(results, (t, r) => new { t, r }))
                if (pair.r != null) m_results[pair.t] = pair.r;
        }

        internal IEnumerable<string> Results => DefinitionBase.Sketch.TextBoxes.Items.Select(t => m_results.TryGetValue(t, out string s) ? s : null);
    }

    public partial class TitleBlockDefinitions : InventorCollection<TitleBlockDefinition>
    {
        public TitleBlockDefinition this[object index] => Find(index);

        protected override string NameOf(TitleBlockDefinition item) => item.Name;
    }

    public partial class TitleBlockDefinition : SketchedDefinition
    {
        public TitleBlockDefinition(_DrawingDocument document, string name) : base(document, name) { }

        public bool IsReferenced => Document.Sheets.Items.Any(s => s.TitleBlock?.Definition == this);

        public void Delete()
        {
            if (IsReferenced) throw new InvalidOperationException(Name + " is in use.");
            Document.TitleBlockDefinitions.Items.Remove(this);
        }

        /// <summary>A copy in the target drawing; one of the same name is replaced, or kept when not replaceExisting.</summary>
        public TitleBlockDefinition CopyTo(_DrawingDocument targetDocument, bool replaceExisting = false)
        {
            TitleBlockDefinition existing = targetDocument.TitleBlockDefinitions.Items.FirstOrDefault(d => d.Name == Name);
            if (existing != null && !replaceExisting) return existing;
            var copy = new TitleBlockDefinition(targetDocument, Name);
            foreach (TextBox t in Sketch.TextBoxes) copy.Sketch.TextBoxes.Add(new TextBox(t.FormattedText));
            if (existing != null) targetDocument.TitleBlockDefinitions.Items.Remove(existing);
            targetDocument.TitleBlockDefinitions.Add(copy);
            return copy;
        }
    }

    public partial class TitleBlock : SketchedInstance
    {
        internal TitleBlock(Sheet sheet, TitleBlockDefinition definition, TitleBlockLocationEnum location) : base(sheet)
        {
            Definition = definition;
            Location = location;
        }

        public TitleBlockDefinition Definition { get; }
        internal override SketchedDefinition DefinitionBase => Definition;
        public TitleBlockLocationEnum Location { get; }

        public void Delete() => Sheet.TitleBlock = null;
    }

    public partial class BorderDefinitions : InventorCollection<BorderDefinition>
    {
        public BorderDefinition this[object index] => Find(index);

        protected override string NameOf(BorderDefinition item) => item.Name;
    }

    public partial class BorderDefinition : SketchedDefinition
    {
        public BorderDefinition(_DrawingDocument document, string name, bool isDefault = false) : base(document, name) { IsDefault = isDefault; }

        public bool IsDefault { get; }

        public bool IsReferenced => Document.Sheets.Items.Any(s => s.Border?.Definition == this);

        public void Delete()
        {
            if (IsReferenced || IsDefault) throw new InvalidOperationException(Name + " cannot be deleted.");
            Document.BorderDefinitions.Items.Remove(this);
        }

        public BorderDefinition CopyTo(_DrawingDocument targetDocument, bool replaceExisting = false)
        {
            BorderDefinition existing = targetDocument.BorderDefinitions.Items.FirstOrDefault(d => d.Name == Name);
            if (existing != null && !replaceExisting) return existing;
            var copy = new BorderDefinition(targetDocument, Name, IsDefault);
            foreach (TextBox t in Sketch.TextBoxes) copy.Sketch.TextBoxes.Add(new TextBox(t.FormattedText));
            if (existing != null) targetDocument.BorderDefinitions.Items.Remove(existing);
            targetDocument.BorderDefinitions.Add(copy);
            return copy;
        }
    }

    /// <summary>A border runs 1 cm inside the sheet's edges, and follows the sheet when it changes size.</summary>
    public partial class Border : SketchedInstance
    {
        internal Border(Sheet sheet, BorderDefinition definition) : base(sheet) { Definition = definition; }

        public BorderDefinition Definition { get; }
        internal override SketchedDefinition DefinitionBase => Definition;

        public Box2d RangeBox => new Box2d(new Point2d(1, 1), new Point2d(Sheet.Width - 1, Sheet.Height - 1));

        public void Delete() => Sheet.Border = null;
    }

    public partial class DrawingViews : InventorCollection<DrawingView>
    {
        public DrawingView this[object index] => Find(index);

        protected override string NameOf(DrawingView item) => item.Name;
    }

    /// <summary>A view of a model whose extents are modelWidth x modelHeight; its size on the sheet follows the scale.</summary>
    public partial class DrawingView
    {
        private readonly double m_modelWidth, m_modelHeight;

        public DrawingView(string name, Document model, Point2d center, double modelWidth, double modelHeight, double scale)
        {
            Name = name;
            ReferencedDocumentDescriptor = model == null ? null : new DocumentDescriptor(model);
            Center = center;
            m_modelWidth = modelWidth;
            m_modelHeight = modelHeight;
            Scale = scale;
        }

        public string Name { get; set; }
        public DocumentDescriptor ReferencedDocumentDescriptor { get; }
        public DrawingViewTypeEnum ViewType { get; set; } = DrawingViewTypeEnum.kStandardDrawingViewType;

        /// <summary>The centre of the view on the sheet; Position is the same point.</summary>
        public Point2d Center { get; set; }

        public Point2d Position { get => Center; set => Center = value; }

        public double Scale { get; set; }

        /// <summary>True when the view takes its scale from its parent view.</summary>
        public bool ScaleFromBase { get; set; }

        /// <summary>"1:2" for 0.5, "2:1" for 2; setting takes "a:b", "a/b" or a number.</summary>
        public string ScaleString
        {
            get => Scale >= 1 ? Scale.ToString("0.###", System.Globalization.CultureInfo.InvariantCulture) + ":1"
                              : "1:" + (1 / Scale).ToString("0.###", System.Globalization.CultureInfo.InvariantCulture);
            set
            {
                string[] parts = value.Split(':', '/');
                Func<string, double> parse = s => double.Parse(s.Trim(), System.Globalization.CultureInfo.InvariantCulture);
                Scale = parts.Length == 2 ? parse(parts[0]) / parse(parts[1]) : parse(parts[0]);
            }
        }

        public double Width => m_modelWidth * Scale;
        public double Height => m_modelHeight * Scale;

        public DrawingCurvesEnumerator DrawingCurves { get; } = new DrawingCurvesEnumerator();

        /// <summary>The view's curves, or those of one model object.</summary>
        public DrawingCurvesEnumerator get_DrawingCurves(object modelObject)
        {
            if (modelObject == null) return DrawingCurves;
            var curves = new DrawingCurvesEnumerator();
            foreach (DrawingCurve c in DrawingCurves) if (c.ModelGeometry == modelObject) curves.Add(c);
            return curves;
        }
    }

    public partial class DrawingCurvesEnumerator : InventorCollection<DrawingCurve> { }

    /// <summary>A line segment, or a circular arc (angles in radians), drawn for a model edge.</summary>
    public partial class DrawingCurve
    {
        private readonly Point2d m_center;
        private readonly double m_radius, m_startAngle, m_sweepAngle;

        public DrawingCurve(Point2d startPoint, Point2d endPoint, object modelGeometry)
        {
            CurveType = CurveTypeEnum.kLineSegmentCurve;
            StartPoint = startPoint;
            EndPoint = endPoint;
            ModelGeometry = modelGeometry;
        }

        public DrawingCurve(Point2d center, double radius, double startAngle, double sweepAngle, object modelGeometry)
        {
            CurveType = CurveTypeEnum.kCircularArcCurve;
            m_center = center;
            m_radius = radius;
            m_startAngle = startAngle;
            m_sweepAngle = sweepAngle;
            ModelGeometry = modelGeometry;
            StartPoint = PointAt(startAngle);
            EndPoint = PointAt(startAngle + sweepAngle);
        }

        public CurveTypeEnum CurveType { get; }
        public Point2d StartPoint { get; }
        public Point2d EndPoint { get; }
        public object ModelGeometry { get; }

        public Curve2dEvaluator Evaluator2D => new Curve2dEvaluator(this);

        internal Point2d PointAt(double param) => CurveType == CurveTypeEnum.kCircularArcCurve
            ? new Point2d(m_center.X + m_radius * Math.Cos(param), m_center.Y + m_radius * Math.Sin(param))
            : new Point2d(StartPoint.X + param * (EndPoint.X - StartPoint.X), StartPoint.Y + param * (EndPoint.Y - StartPoint.Y));

        internal double ParamMin => CurveType == CurveTypeEnum.kCircularArcCurve ? m_startAngle : 0;
        internal double ParamMax => CurveType == CurveTypeEnum.kCircularArcCurve ? m_startAngle + m_sweepAngle : 1;
    }

    public partial class Curve2dEvaluator
    {
        private readonly DrawingCurve m_curve;

        internal Curve2dEvaluator(DrawingCurve curve) { m_curve = curve; }

        public void GetParamExtents(out double minParam, out double maxParam)
        {
            minParam = m_curve.ParamMin;
            maxParam = m_curve.ParamMax;
        }

        /// <summary>The points (x, y pairs) at the parameters.</summary>
        public void GetPointAtParam(ref double[] parameters, ref double[] points)
        {
            points = new double[parameters.Length * 2];
            for (int i = 0; i < parameters.Length; i++)
            {
                Point2d p = m_curve.PointAt(parameters[i]);
                points[2 * i] = p.X;
                points[2 * i + 1] = p.Y;
            }
        }
    }

    /// <summary>A point on a geometry (here: a drawing curve and a sheet point).</summary>
    public partial class GeometryIntent
    {
        public GeometryIntent(object geometry, object intent) { Geometry = geometry; Intent = intent; }
        public object Geometry { get; }
        public object Intent { get; }
    }

    public partial class Balloons : InventorCollection<Balloon> { }

    /// <summary>A balloon at position with a leader through the points (the last one its leaf), on a layer.</summary>
    public partial class Balloon
    {
        public Balloon(DrawingView parentView, Point2d position, Layer layer, params Point2d[] leaderPoints)
        {
            ParentView = parentView;
            Position = position;
            Layer = layer;
            Leader = new Leader(leaderPoints);
        }

        public DrawingView ParentView { get; }
        public Point2d Position { get; set; }
        public Layer Layer { get; set; }
        public Leader Leader { get; }

        /// <summary>Attached when a leaf of its leader points at geometry.</summary>
        public bool Attached => Leader.AllLeafNodes.Items.Any(n => n.AttachedEntity != null);

        /// <summary>One value set for each attached leaf: the part list row of the component it points at.</summary>
        public BalloonValueSets BalloonValueSets
        {
            get
            {
                var sets = new BalloonValueSets();
                foreach (LeaderNode node in Leader.AllLeafNodes)
                {
                    if (node.AttachedEntity == null) continue;
                    object geometry = (node.AttachedEntity as GeometryIntent)?.Geometry;
                    ComponentOccurrence occ = ((geometry as DrawingCurve)?.ModelGeometry as EdgeProxy)?.ContainingOccurrence;
                    sets.Add(new BalloonValueSet(new DrawingBOMRow(occ)));
                }
                return sets;
            }
        }
    }

    public partial class Leader
    {
        internal Leader(Point2d[] points)
        {
            foreach (Point2d p in points) AllNodes.Add(new LeaderNode(p));
        }

        public LeaderNodesEnumerator AllNodes { get; } = new LeaderNodesEnumerator();

        public LeaderNodesEnumerator AllLeafNodes
        {
            get
            {
                var leaves = new LeaderNodesEnumerator();
                // In this stub only the last node counts as a leaf, so a leader has at most one
                // leaf. In Inventor a leader can branch, and AllLeafNodes gives the end node of
                // each branch.
                if (AllNodes.Count > 0) leaves.Add(AllNodes.Items[AllNodes.Count - 1]);
                return leaves;
            }
        }
    }

    public partial class LeaderNodesEnumerator : InventorCollection<LeaderNode> { }

    public partial class LeaderNode
    {
        internal LeaderNode(Point2d position) { Position = position; }

        public Point2d Position { get; set; }

        /// <summary>The geometry the node is attached to (a GeometryIntent), or null.</summary>
        public object AttachedEntity { get; set; }
    }

    public partial class BalloonValueSets : InventorCollection<BalloonValueSet> { }

    public partial class BalloonValueSet
    {
        internal BalloonValueSet(DrawingBOMRow row) { ReferencedRow = row; }
        public DrawingBOMRow ReferencedRow { get; }
    }

    /// <summary>A parts list row: a component's row, or a custom row when it points at no component.</summary>
    public partial class DrawingBOMRow
    {
        internal DrawingBOMRow(ComponentOccurrence occurrence)
        {
            Custom = occurrence == null;
            BOMRow = Custom ? null : new BOMRow(occurrence.Definition);
        }

        public bool Custom { get; }
        public BOMRow BOMRow { get; }
    }

    public partial class BOMRow
    {
        internal BOMRow(ComponentDefinition definition) { ComponentDefinitions.Add(definition); }
        public ComponentDefinitions ComponentDefinitions { get; } = new ComponentDefinitions();
    }

    public partial class ComponentDefinitions : InventorCollection<ComponentDefinition> { }

    /// <summary>A table on a sheet: Position is its upper left corner.</summary>
    public abstract class SheetTable
    {
        private readonly double m_width, m_height;

        protected SheetTable(Point2d position, double width, double height)
        {
            Position = position;
            m_width = width;
            m_height = height;
        }

        public Point2d Position { get; set; }

        public Box2d RangeBox => new Box2d(new Point2d(Position.X, Position.Y - m_height), new Point2d(Position.X + m_width, Position.Y));
    }

    public partial class PartsList : SheetTable { public PartsList(Point2d position, double width, double height) : base(position, width, height) { } }
    public partial class HoleTable : SheetTable { public HoleTable(Point2d position, double width, double height) : base(position, width, height) { } }
    public partial class RevisionTable : SheetTable { public RevisionTable(Point2d position, double width, double height) : base(position, width, height) { } }
    public partial class CustomTable : SheetTable { public CustomTable(Point2d position, double width, double height) : base(position, width, height) { } }
    public partial class PartsLists : InventorCollection<PartsList> { }
    public partial class HoleTables : InventorCollection<HoleTable> { }
    public partial class RevisionTables : InventorCollection<RevisionTable> { }
    public partial class CustomTables : InventorCollection<CustomTable> { }
}
