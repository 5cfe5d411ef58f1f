using System;
using System.IO;
using System.Linq;
using Autodesk.iLogic.Interfaces;
using Autodesk.iLogic.Runtime;
using Inventor;
using Xunit;

namespace CSharpTests
{
    /// <summary>
    /// ThisDoc and ThisDrawing as a rule sees them, over a drawing of the Inventor stand-in: one A3 sheet
    /// (420 x 297 mm) with the view VIEW1 of an assembly of a plate and a bolt.
    /// </summary>
    public class Part020_AutodeskiLogicRuntimeTests
    {
        /// <summary>
        /// A new server per test instance, so documents added by one test never show up in another.
        /// </summary>
        readonly InventorServerStandIn m_server = new InventorServerStandIn(AppDomain.CurrentDomain.BaseDirectory, "en-US");
        readonly DrawingDocument m_drawing;
        readonly DrawingView m_view;
        readonly ComponentOccurrence m_plate, m_bolt;

        public Part020_AutodeskiLogicRuntimeTests()
        {
            var plate = (PartDocument)m_server.Documents.Add(DocumentTypeEnum.kPartDocumentObject);
            var bolt = (PartDocument)m_server.Documents.Add(DocumentTypeEnum.kPartDocumentObject);
            var assembly = (AssemblyDocument)m_server.Documents.Add(DocumentTypeEnum.kAssemblyDocumentObject);
            assembly.ComponentDefinition.Occurrences.Add(m_plate = new ComponentOccurrence("Plate:1", plate.ComponentDefinition, null));
            assembly.ComponentDefinition.Occurrences.Add(m_bolt = new ComponentOccurrence("Bolt:1", bolt.ComponentDefinition, null));
            m_drawing = (DrawingDocument)m_server.Documents.Add(DocumentTypeEnum.kDrawingDocumentObject);
            m_view = new DrawingView("VIEW1", assembly, new Point2d(10, 10), 20, 12, 1);
            // A horizontal plate edge along y = 5 from x = 5 to 15, and a vertical bolt edge along
            // x = 8 from y = 8 to 12; the balloon test measures distances to these.
            m_view.DrawingCurves.Add(new DrawingCurve(new Point2d(5, 5), new Point2d(15, 5), new EdgeProxy(m_plate)));
            m_view.DrawingCurves.Add(new DrawingCurve(new Point2d(8, 8), new Point2d(8, 12), new EdgeProxy(m_bolt)));
            m_drawing.ActiveSheet.DrawingViews.Add(m_view);
        }

        /// <summary>
        /// Each read builds a new CadDrawing, so no wrapper state carries over between calls.
        /// </summary>
        ICadDrawingSheet Sheet => new CadDrawing(m_drawing, m_server).ActiveSheet;

        [Fact]
        public void ThisDocGivesNamesAndPathsOfTheSavedDocument()
        {
            ICadDoc doc = new CadDoc(m_drawing, m_server);
            // An unsaved document has no file name, so the name comes back empty.
            Assert.Equal("", doc.get_FileName(true));
            string folder = Path.Combine(Path.GetTempPath(), "Part020_" + Guid.NewGuid().ToString("N"));
            Directory.CreateDirectory(folder);
            m_drawing.SaveAs(Path.Combine(folder, "Bracket.idw"), false);
            Assert.Equal("Bracket", doc.get_FileName());
            Assert.Equal("Bracket.idw", doc.get_FileName(true));
            Assert.Equal(folder, doc.Path);
            // PathAndFileName without the flag leaves off the extension.
            Assert.Equal(Path.Combine(folder, "Bracket"), doc.get_PathAndFileName());
            Assert.Equal(Path.Combine(folder, "Bracket.pdf"), doc.ChangeExtension(".pdf"));
            // The model document is the one the first view references, here the assembly.
            Assert.Same(m_view.ReferencedDocumentDescriptor.ReferencedDocument, doc.ModelDocument);

            var part = (PartDocument)m_server.Documents.Add(DocumentTypeEnum.kPartDocumentObject);
            part.SaveAs(Path.Combine(folder, "Pin.ipt"), false);
            // Releasing the part takes it out of the open documents, so the launch must open it
            // again, adding exactly one.
            part.ReleaseReference();
            int open = m_server.Documents.Count;
            // A bare file name is resolved against the drawing's own folder.
            doc.Launch("Pin.ipt");
            Assert.Equal(open + 1, m_server.Documents.Count);
            File.WriteAllText(Path.Combine(folder, "run.exe"), "");
            // An existing .exe is refused with ArgumentException rather than opened.
            Assert.Throws<ArgumentException>(() => doc.Launch("run.exe"));
            Assert.Throws<FileNotFoundException>(() => doc.Launch("Missing.ipt"));
        }

        [Fact]
        public void ActiveModelStateSwitchesWithTheServerOfTheDocument()
        {
            var part = (PartDocument)m_server.Documents.Add(DocumentTypeEnum.kPartDocumentObject);
            // Adding the model state makes it the active one, which ActiveModelState then reports.
            part.ComponentDefinition.ModelStates.Add("Long");
            ICadDoc doc = new CadDoc(part);
            Assert.Equal("Long", doc.ActiveModelState);
            // The bracketed name selects the state named Primary.
            doc.ActiveModelState = "[Primary]";
            Assert.Equal("Primary", part.ComponentDefinition.ModelStates.ActiveModelState.Name);
            var ex = Assert.Throws<ArgumentException>(() => doc.ActiveModelState = "Short");
            Assert.Contains("Short", ex.Message);
            // A drawing has no model states, so setting one throws instead.
            Assert.Throws<InvalidOperationException>(() => new CadDoc(m_drawing).ActiveModelState = "Long");
        }

        [Fact]
        public void ModelStateScopesChangeTheEditScopeAndPutItBack()
        {
            var part = (PartDocument)m_server.Documents.Add(DocumentTypeEnum.kPartDocumentObject);
            ModelStates states = part.ComponentDefinition.ModelStates;
            var scope = new ModelStatesRulesScope { ParameterMemberEditScope = MemberEditScopeEnum.kEditAllMembers };
            // Features keep the active-member scope and parameters use the all-members scope set
            // above, and each call switches the document to the scope for that object type.
            scope.EnsureEditScope(part, ObjectTypeEditScopeEnum.Feature);
            Assert.Equal(MemberEditScopeEnum.kEditActiveMember, states.MemberEditScope);
            scope.EnsureEditScope(part, ObjectTypeEditScopeEnum.Parameter);
            Assert.Equal(MemberEditScopeEnum.kEditAllMembers, states.MemberEditScope);
            // Restore puts back the scope found before the first change, kEditActiveMember.
            scope.RestoreMemberEditScopes();
            Assert.Equal(MemberEditScopeEnum.kEditActiveMember, states.MemberEditScope);
            Assert.Throws<ArgumentException>(() => scope.FeatureMemberEditScope = MemberEditScopeEnum.kEditChosenMembers);
            // A drawing has no model states, and the call passes without throwing.
            scope.EnsureEditScope(m_drawing, ObjectTypeEditScopeEnum.All);

            // An empty in-edit collection reads as kEditChosenMembers, and the global scope
            // switches to all members and puts the earlier scope back on dispose.
            states.ModelStatesInEdit = new ObjectCollection();
            using (new ModelStatesGlobalScope(part))
                Assert.Equal(MemberEditScopeEnum.kEditAllMembers, states.MemberEditScope);
            Assert.Equal(MemberEditScopeEnum.kEditChosenMembers, states.MemberEditScope);
        }

        [Fact]
        public void ChangeSizeTakesStandardCustomAndGivenSizes()
        {
            ICadDrawingSheet sheet = Sheet;
            Assert.Equal("A3", sheet.Size);
            // Size names match regardless of case, and A2 is 594 x 420 mm.
            sheet.ChangeSize("a2", false);
            Assert.Equal("A2", sheet.Size);
            Assert.Equal(594, sheet.Width, 6);
            Assert.Equal(420, sheet.Height, 6);
            // Custom keeps the current dimensions and changes only the size type.
            sheet.ChangeSize("Custom", false);
            Assert.Equal(DrawingSheetSizeEnum.kCustomDrawingSheetSize, sheet.Sheet.Size);
            Assert.Equal(594, sheet.Width, 6);
            // 300 and 500 mm arrive as 30 and 50 cm, and the sheet comes out 50 wide and 30 high
            // in landscape.
            sheet.ChangeSize(300, 500, false);
            Assert.Equal(50, sheet.Sheet.Width, 6);
            Assert.Equal(30, sheet.Sheet.Height, 6);
            Assert.Equal(PageOrientationTypeEnum.kLandscapePageOrientation, sheet.Sheet.Orientation);
            // Unknown size names throw, and the message names the size.
            var ex = Assert.Throws<ArgumentException>(() => sheet.ChangeSize("Z9", false));
            Assert.Contains("Z9", ex.Message);
        }

        [Fact]
        public void ViewCentreScaleAndSpacingAreInDocumentUnits()
        {
            ICadDrawingView view = Sheet.get_View("VIEW1");
            view.SetCenter(200, 150);
            Assert.Equal(20, m_view.Center.X, 6);
            Assert.Equal(15, m_view.Center.Y, 6);
            Assert.Equal(200, view.Center.X, 6);
            view.Scale = 0.5;
            // A scale of 0.5 reads as 1:2 and halves the 200 mm width to 100.
            Assert.Equal("1:2", view.ScaleString);
            Assert.Equal(100, view.Width, 6);
            view.SetSpacingToCorner(10, 20, SheetCorner.UpperLeftCorner);
            // the border runs 10 mm inside the sheet edges; the view is 100 x 60 mm
            Assert.Equal(10 + 10 + 50, view.Center.X, 6);
            // Y is measured down from the top border at 297 - 10 = 287, less the 20 mm spacing and
            // half the 60 mm height, giving 237; X works the same way from the left and gives 70.
            Assert.Equal(287 - 20 - 30, view.Center.Y, 6);
            // Unknown view names throw rather than return null.
            Assert.Throws<ArgumentException>(() => Sheet.get_View("VIEW9"));
        }

        [Fact]
        public void ReattachConnectsLooseBalloonsToTheNearestComponentNotYetBallooned()
        {
            Layer layer = m_drawing.StylesManager.Layers["Balloon"];
            var first = new Balloon(m_view, new Point2d(14, 4), layer, new Point2d(14, 4), new Point2d(14, 5.2));
            var second = new Balloon(m_view, new Point2d(11, 2), layer, new Point2d(11, 2), new Point2d(11, 5.8));
            m_drawing.ActiveSheet.Balloons.Add(first);
            m_drawing.ActiveSheet.Balloons.Add(second);
            // From (14, 5.2) the plate edge is 0.2 away and the bolt edge about 6.6, so the first
            // balloon takes the plate. From (11, 5.8) the plate is 0.8 away and the bolt about
            // 3.7, so the second would also take the plate, but the plate already has a balloon
            // and it goes to the bolt.
            Sheet.get_View("VIEW1").Balloons.Reattach();
            Assert.True(first.Attached);
            Assert.True(second.Attached);
            Assert.Same(m_plate.Definition, Component(first));
            Assert.Same(m_bolt.Definition, Component(second));
        }

        [Fact]
        public void TitleBlockAndBorderComeFromTheDrawingOrItsResourceFile()
        {
            string folder = Path.Combine(Path.GetTempPath(), "Part020_" + Guid.NewGuid().ToString("N"));
            Directory.CreateDirectory(folder);
            var resources = (DrawingDocument)m_server.Documents.Add(DocumentTypeEnum.kDrawingDocumentObject);
            var company = new TitleBlockDefinition(resources, "Company");
            company.Sketch.TextBoxes.Add(new TextBox("<Prompt ReadOnlyUniqueID='1'>NAME</Prompt>"));
            resources.TitleBlockDefinitions.Add(company);
            resources.BorderDefinitions.Add(new BorderDefinition(resources, "Frame"));
            resources.SaveAs(Path.Combine(folder, "Resources.idw"), false);
            // The resource drawing is saved with a Company title block whose first text box is a
            // prompt, and with a Frame border, and is then closed so that only the file holds
            // them.
            resources.ReleaseReference();

            var drawing = new CadDrawing(m_drawing, m_server);
            ICadDrawingSheet sheet = drawing.ActiveSheet;
            Assert.Equal("Title Block", sheet.TitleBlock);
            // The first prompt value fills the first text box of the drawing's own title block.
            sheet.SetTitleBlock("Title Block", "BRACKET", "JD");
            TitleBlock block = m_drawing.ActiveSheet.TitleBlock;
            Assert.Equal("BRACKET", block.GetResultText(block.Definition.Sketch.TextBoxes.Cast<TextBox>().First()));
            // Company is not in the drawing yet, so setting it throws and the message quotes the
            // name.
            Assert.Contains("'Company'", Assert.Throws<ArgumentException>(() => sheet.TitleBlock = "Company").Message);

            // With a resource file set, title blocks and borders that the drawing lacks are looked
            // up there, which is how Company and Frame resolve below.
            drawing.ResourceFileName = Path.Combine(folder, "Resources.idw");
            sheet.SetTitleBlock("Company", "ACME");
            block = m_drawing.ActiveSheet.TitleBlock;
            Assert.Equal("Company", sheet.TitleBlock);
            Assert.Equal("ACME", block.GetResultText(block.Definition.Sketch.TextBoxes.Cast<TextBox>().First()));
            // The inserted title block sits at the bottom right.
            Assert.Equal(TitleBlockLocationEnum.kBottomRightPosition, block.Location);
            sheet.Border = "Frame";
            Assert.Equal("Frame", m_drawing.ActiveSheet.Border.Name);
            // A border name found in neither the drawing nor the resource file throws.
            Assert.Throws<ArgumentException>(() => sheet.Border = "None");
        }

        [Fact]
        public void GeometryWorksInDocumentUnitsAndFindsNamedUcs()
        {
            var part = (PartDocument)m_server.Documents.Add(DocumentTypeEnum.kPartDocumentObject);
            var ucs = new Matrix();
            ucs.SetTranslation(new Vector(1, 2, 3));
            part.ComponentDefinition.UserCoordinateSystems.Add(new UserCoordinateSystem("UCS1", ucs));
            IGeometry geometry = new CadDoc(part, m_server).Geometry;

            // Points are given in millimetres and stored in centimetres, so 10, 20, 30 becomes 1,
            // 2, 3.
            Point point = geometry.Point(10, 20, 30).InDatabaseUnits;
            Assert.Equal(new[] { 1.0, 2.0, 3.0 }, new[] { point.X, point.Y, point.Z });
            // Cell (2,4) holds the UCS's Y translation, 2 cm as set above; the lookup goes by UCS
            // name.
            Assert.Equal(2, geometry.Matrix("UCS1").InDatabaseUnits.get_Cell(2, 4), 9);
            var ex = Assert.Throws<ArgumentException>(() => geometry.Matrix("UCS9"));
            Assert.Contains("UCS9", ex.Message);

            // X (0,2,0) is normalised into column 1 as (0,1,0), and the third vector (-1,0,0)
            // becomes the Y column, so Z is X × Y = (0,0,1); the 10 mm origin appears as 1 cm in
            // cell (1,4).
            Matrix frame = geometry.Matrix(geometry.Point(10, 0, 0), geometry.Vector(0, 2, 0), geometry.Vector(-1, 0, 0)).InDatabaseUnits;
            Assert.Equal(new[] { 0.0, 1.0, 0.0, 1.0 }, new[] { frame.get_Cell(1, 1), frame.get_Cell(2, 1), frame.get_Cell(3, 1), frame.get_Cell(1, 4) });
            Assert.Equal(-1, frame.get_Cell(1, 2), 9);
            Assert.Equal(1, frame.get_Cell(3, 3), 9);

            // With an angle, the third vector is the axis of the turn: X (1,0,0) turned a quarter
            // about (0,0,1) becomes (0,1,0), and the 50 mm origin appears as a 5 cm Y translation.
            Matrix turned = geometry.Matrix(geometry.Point(0, 50, 0), geometry.Vector(1, 0, 0), geometry.Vector(0, 0, 1), Math.PI / 2).InDatabaseUnits;
            Assert.Equal(1, turned.get_Cell(2, 1), 9);
            Assert.Equal(5, turned.get_Cell(2, 4), 9);
            // A full 16-value matrix has its 30 mm X translation scaled to 3 cm as well.
            Assert.Equal(3, geometry.Matrix(1, 0, 0, 30, 0, 1, 0, 0, 0, 0, 1, 0, 0, 0, 0, 1).InDatabaseUnits.get_Cell(1, 4), 9);
        }

        [Fact]
        public void TurnedFrameKeepsItsZAxisWhenTheGivenZIsNotPerpendicular()
        {
            var part = (PartDocument)m_server.Documents.Add(DocumentTypeEnum.kPartDocumentObject);
            IGeometry geometry = new CadDoc(part, m_server).Geometry;

            // The given Z (1,0,1) leans toward X, so its X part is removed to leave (0,0,1), and X
            // turned a quarter about it is (0,1,0); the rounding to nine places absorbs
            // floating-point error.
            Matrix turned = geometry.Matrix(geometry.Point(0, 0, 0), geometry.Vector(1, 0, 0), geometry.Vector(1, 0, 1), Math.PI / 2).InDatabaseUnits;
            Assert.Equal(new[] { 0.0, 1.0, 0.0 }, new[] { turned.get_Cell(1, 1), turned.get_Cell(2, 1), turned.get_Cell(3, 1) }.Select(c => Math.Round(c, 9)));
            Assert.Equal(new[] { 0.0, 0.0, 1.0 }, new[] { turned.get_Cell(1, 3), turned.get_Cell(2, 3), turned.get_Cell(3, 3) }.Select(c => Math.Round(c, 9)));
        }

        [Fact]
        public void RuleErrorsNameWhatTheirCallersPass()
        {
            string[] lines = { "ThisDoc.ActiveModelState = \"Long\"", "Dim s = ThisDrawing.Sheet(\"Sheet:9\")", "MathString.RoundToFraction(1, 0.3, RoundingMethod.Round)",
                "Dim scope As New ModelStatesRulesScope() : scope.FeatureMemberEditScope = Inventor.MemberEditScopeEnum.kEditChosenMembers",
                "RunDialogs.InputRadioBox(\"Pick\", \"Yes\", \"Yes\")", "ThisDrawing.ResourceFileName = ThisDoc.PathAndFileName(True) : ThisDrawing.ActiveSheet.TitleBlock = \"Company\"" };
            // Each line runs in its own Try/Catch that prints the message, so one failure does not
            // stop the rest and every message reaches the output.
            string rule = string.Concat(lines.Select(l => "Try : " + l + " : Catch ex As Exception : Console.WriteLine(ex.Message) : End Try\n"));

            // Runs the rule through the runner shared with the Part014 tests and returns what it
            // printed.
            string output = Part014_AutodeskiLogicExecTests.RunExample(new[] { "Errors.vb" }, ("Errors.vb", rule));

            Assert.Contains("ThisDoc.ActiveModelState: Cannot set active Model State in drawing.\nDrawing: 'Bracket.idw'\n", output);
            Assert.Contains("ThisDrawing.Sheet: Drawing Sheet 'Sheet:9' not found.", output);
            // Replacing 0,3 lets the check pass in cultures that print a decimal comma.
            Assert.Contains("RoundToFraction: Fraction factor 0.3 is not valid.", output.Replace("0,3", "0.3"));
            Assert.Contains("Member edit scope must be kEditActiveMember or kEditAllMembers.", output);
            Assert.Contains("InputRadioBox: Invalid input: Second radio box label 'Yes' is the same", output);
            // The last line points ResourceFileName at the document's own file, which has no
            // Company block, so the lookup fails and the message names that file.
            Assert.Matches("Title Block named 'Company' not found in '.*Bracket.idw'", output);
        }

        static object Component(Balloon balloon) =>
            balloon.BalloonValueSets.Cast<BalloonValueSet>().Single().ReferencedRow.BOMRow.ComponentDefinitions.Cast<object>().Single();

        [Fact]
        public void FractionsAndRoundingToFractions()
        {
            // 2.375 splits into the whole part 2 and 3/8.
            Assert.Equal("2 3/8", MathString.FormatAsFraction(2.375));
            Assert.Equal("-1/2", MathString.FormatAsFraction(-0.5));
            // A value within a small tolerance of a whole number prints as that number.
            Assert.Equal("3", MathString.FormatAsFraction(2.99999999));
            // 0.3 is not turned into a fraction, so the plain number comes back in the current
            // culture's format.
            Assert.Equal(Convert.ToString(0.3), MathString.FormatAsFraction(0.3));
            // 0.375 / 0.25 = 1.5 rounds to 2 quarters, giving 1/2; rounding down takes 0.3 to 1
            // quarter; 1.1 / 0.125 = 8.8 rounds up to 9 eighths, giving 1 1/8.
            Assert.Equal("1/2", MathString.RoundToFraction(0.375, 0.25, RoundingMethod.Round));
            Assert.Equal("1/4", MathString.RoundToFraction(0.3, 0.25, RoundingMethod.RoundDown));
            Assert.Equal("1 1/8", MathString.RoundToFraction(1.1, 0.125, RoundingMethod.RoundUp));
            // 0.3 is refused as a fraction factor, and the message names it in either decimal
            // style.
            var ex = Assert.Throws<ArgumentException>(() => MathString.RoundToFraction(1, 0.3, RoundingMethod.Round));
            Assert.Contains("0.3", ex.Message.Replace(',', '.'));
            // A comma is read as the decimal point whatever the culture.
            Assert.Equal(1.5, MathString.CDblAny("1,5"));
            Assert.Equal(3, LmiMath.MaxOfMany(1, 3, 2));
        }
    }
}
