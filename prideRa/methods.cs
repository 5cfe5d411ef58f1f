/*
 * Helper routines for an AutoCAD plug-in that pair wall lines, test and split them, fill and save
 * recent-value combo boxes, and look up catalog parts. ReadXmlFile loads a catalog export XML file
 * into the static part fields and starts the symbol downloads. The download callbacks reach
 * OpenBlockFinished, which records the 2D DXF path and then the 3D one. runPartNumber packs the
 * part fields with XMLFileToCrossRef, and searchingPartnumber publishes the result to insertPn and
 * saves a part-number history. The load and save helpers work in pairs under a folder and the
 * control's name, with int.MaxValue standing for the wallWidth label. Nearly all state is static,
 * so ReadXmlFile must run before a lookup and setAngles before the rad properties are read.
 */
using System;
using System.Collections.Generic;
using System.Data.SQLite;
using System.IO;
using System.Linq;
using System.Runtime.Versioning;
using System.Windows.Forms;
using System.Xml;
using Autodesk.AutoCAD.ApplicationServices;
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.EditorInput;
using Autodesk.AutoCAD.Geometry;
using Autodesk.AutoCAD.Runtime;
using Configura.Lib;
using dordeLin;
using psCommon;
using static Common.Methods;
using static aCommon.GeomExt;
using view2dViewMethods = dordeLin.view2dView;
using Application = Autodesk.AutoCAD.ApplicationServices.Core.Application;
using Drawable = Autodesk.AutoCAD.GraphicsInterface.Drawable;
using Window = Common.Windows;
using Angles = Common.Angles;
using Layers = psAcCommon.Layers;
using SysVarsGet = aCommon.SysVarsGet;
using SysVarsSet = aCommon.SysVarsSet;

namespace prideRa;

/// <summary>
/// Almost every member is static and shares process-wide state; the only instance members are temp,
/// BlockDownload and OpenBlockFinished, so the 2D/3D alternation in OpenBlockFinished is tracked
/// per instance rather than globally.
/// </summary>
public class Methods
{
    public static string folderPath;
    public static string psPlacementOptionsValue;
    /// <summary>
    /// Per-instance toggle read by OpenBlockFinished: while false the next finished download is
    /// recorded as the 2D file, while true as the 3D file. It starts false on every new instance.
    /// </summary>
    private bool temp;
    /// <summary>
    /// Written by runPartNumber after the all-manufacturers search: the index ends one past the
    /// last manufacturer tested, and _currentActiveManufacture receives crossRefValues[0], the
    /// enterprise code taken from the export file.
    /// </summary>
    public static int _currentActiveManufactureIndex = 0;
    public static string _currentActiveManufacture = "";
    /// <summary>
    /// Display label that stands in for a numeric entry in the WithWallWidth load/save pair and in
    /// validateValue; it is saved as int.MaxValue and turned back into this label on load. Inside
    /// matchWallLines a local of the same name hides it.
    /// </summary>
    public static string wallWidth = "Wall Width";
    private static readonly string sLnSlctd = Properties.Settings.Default.sLineSelected;
    private static readonly string sY = Properties.Settings.Default.sYes;
    private static readonly string sN = Properties.Settings.Default.sNo;
    private readonly static string sNot = Properties.Settings.Default.sNot;
    /// <summary>
    /// Read once when the class is first used; when true, the attribute and part-number routines
    /// print step-by-step diagnostics to the command line. A later change to the stored value is
    /// not picked up while the class stays loaded.
    /// </summary>
    public static bool dev = registry.pmDebugMessagesValueGet();

    /// <summary>
    /// Catalog part fields filled by ReadXmlFile and packed into the cross-reference array by
    /// XMLFileToCrossRef; runPartNumber(ListBox) also reads PartNumber directly as the part to look
    /// up.
    /// </summary>
    public static string PartNumber = "";
    public static string ManufactureID = "";
    public static string Symbol2D = "";
    public static string Symbol3D = "";
    public static string EnterpriseCode = "";
    public static string CatalogCode = "";
    public static string Quantity = "";
    /// <summary>
    /// Starts as, and is reset by ReadXmlFile to, this backslash-comma-backslash prefix; each
    /// option code found in the export file is then appended followed by a backslash.
    /// </summary>
    public static string Options = "\\,\\";
    public static string PartDescription = "";
    /// <summary>
    /// Set by OpenBlockFinished: the first finished download fills the 2D FileInfo and path, the
    /// next one fills the 3D pair.
    /// </summary>
    public static FileInfo dxf2dFileInfo;
    public static FileInfo dxf3dFileInfo;

    public static bool checkError = false;
    public static string tempPartNumber = "";
    public static string Dxf2DFilePath = "";
    public static string Dxf3DFilePath = "";
    /// <summary>
    /// Guard for loadManufactures so the manufacturer form is offered at most once per top-level
    /// call; it is reset to 0 whenever loadManufactures returns.
    /// </summary>
    public static int counter = 0;

    /// <summary>
    /// Each rad property holds 0 until setAngles has filled it.
    /// </summary>
    public static double rad045 { get; set; }

    public static double rad135 { get; set; }

    public static double rad225 { get; set; }

    public static double rad315 { get; set; }

    public static double rad090 { get; set; }

    public static double rad180 { get; set; }

    public static double rad270 { get; set; }

    public static double rad010 { get; set; }

    public static double rad080 { get; set; }

    public static double rad100 { get; set; }

    public static double rad170 { get; set; }

    public static double rad190 { get; set; }

    public static double rad260 { get; set; }

    public static double rad280 { get; set; }

    public static double rad350 { get; set; }

    /// <summary>
    /// Each call adds another subscription, so calling it twice makes appSysVarChanged run twice
    /// per change until removeSysVarAppEvent has been called as many times.
    /// </summary>
    public static void addSysVarAppEvent()
    {
        Application.SystemVariableChanged += appSysVarChanged;
    }

    public static void appSysVarChanged(object senderObj, SystemVariableChangedEventArgs sysVarChEvtArgs)
    {
        // DBMOD changes whenever the drawing is modified, so it is filtered out first; only
        // VIEWDIR, which changes with the view direction, leads to any action.
        if (sysVarChEvtArgs.Name != "DBMOD")
        {
            if (sysVarChEvtArgs.Name == "VIEWDIR")
            {
                // Layer and visual-style handling runs only when the workspace check passes or
                // registry.isPsPlacementOption2D3D accepts insertPn.psPlacementOptionsValue;
                // otherwise view changes are ignored.
                if (aCommon.Methods.isWorkSpace() || registry.isPsPlacementOption2D3D(insertPn.psPlacementOptionsValue))
                {
                    // The layer swap depends on getViewMode returning 0, while the visual-style
                    // switch below does not.
                    if (SysVarsGet.getViewMode() == 0) managePs2dPs3dLayers();
                    // In plan view a style other than 2dWireframe is replaced and PLAN W is
                    // queued. The queued command changes VIEWDIR again, but the style is already
                    // 2dWireframe by then, so this branch does not fire a second time.
                    if (aCommon.Methods.isPlanView())
                        if ("2dWireframe" != aCommon.VisualStyles.getVisualStyle())
                        {
                            aCommon.VisualStyles.setVisualStyleTo2dWireframe();
                            // SendStringToExecute queues the text to run after the handler
                            // returns; the trailing space ends each input, so PLAN runs with its
                            // World option.
                            Application.DocumentManager.MdiActiveDocument.Editor.Document.SendStringToExecute("PLAN W ", false, false, false);
                        }
                }
            }
        }
    }

    /// <summary>
    /// Command-style test of areLinesWithinEachOthersEndpoints: the user picks a wall line, its
    /// paired line is found through getOtherWallLineHandle, and True or False is printed for an
    /// opening width of 36. Nothing is printed when no wall line is picked or no paired line is
    /// found.
    /// </summary>
    public static void areLinesWithinEachOthersEndpointsMethod()
    {
        var acDoc = Application.DocumentManager.MdiActiveDocument;
        var acCurDb = acDoc.Database;
        var wallLineToMatch = dordeLin.Methods.ssGetWallLine();
        if (wallLineToMatch != null)
        {
            var selectedWallId = wallLineToMatch.GetObjectIds()[0];
            var selectedWall = new Line();
            var otherWall = new Line();
            var otherWallId = new ObjectId();
            otherWallId = aCommon.Methods.objectIDFromHandle(acCurDb, dordeLin.Methods.getOtherWallLineHandle(selectedWallId));
            if (!otherWallId.IsNull)
            {
                using var acTrans = acDoc.TransactionManager.StartTransaction();
                selectedWall = (Line)acTrans.GetObject(selectedWallId, OpenMode.ForRead);
                otherWall = (Line)acTrans.GetObject(otherWallId, OpenMode.ForRead);
                if (areLinesWithinEachOthersEndpoints(acTrans, selectedWall, otherWall, 36))
                    aCommon.Methods.pln("True");
                else
                    aCommon.Methods.pln("False");

                // The transaction is used only for reads; committing just ends it.
                acTrans.Commit();
            }
        }
    }

    //For those little unmatched wall lines that are just out side each other's end points
    public static bool areLinesWithinEachOthersEndpoints(Transaction acTrans, Line line01, Line line02,
        double openingWidth)
    {
        // Returns true when the two lines overlap enough along their length. Each endpoint of one
        // line is passed with the other line to inters, and a flag is set when the first returned
        // point lies on the first line's span. Full containment in either direction returns true
        // at once; a partial overlap returns true only when the along-wall length of the overlap
        // reaches openingWidth.
        var line01StartPoint = new Point3d();
        var line01EndPoint = new Point3d();
        var line02StartPoint = new Point3d();
        var line02EndPoint = new Point3d();
        var line01StartPointIsBetweenLine2Endpoints = false;
        var line01EndPointIsBetweenLine2Endpoints = false;
        var line02StartPointIsBetweenLine1Endpoints = false;
        var line02EndPointIsBetweenLine1Endpoints = false;

        line01StartPoint = line01.StartPoint;
        line01EndPoint = line01.EndPoint;
        line02StartPoint = line02.StartPoint;
        line02EndPoint = line02.EndPoint;

        //This section tests one Line's EndPoints versus the other Line's EndPoints
        var line01StartPointIsBetweenLine2EndpointsIntersection = aCommon.Methods.inters(line01, line02StartPoint); //this does the line version
        // The flag is set only when inters returns at least one point and that first point either
        // passes isBetween for line01's endpoints or equals one of them exactly; a null or empty
        // result leaves the flag false.
        if (line01StartPointIsBetweenLine2EndpointsIntersection != null)
            if (line01StartPointIsBetweenLine2EndpointsIntersection.Length > 0)
                if (line01StartPointIsBetweenLine2EndpointsIntersection[0].isBetween(line01StartPoint, line01EndPoint)
                    || line01StartPointIsBetweenLine2EndpointsIntersection[0] == line01StartPoint ||
                    line01StartPointIsBetweenLine2EndpointsIntersection[0] == line01EndPoint)
                    line01StartPointIsBetweenLine2Endpoints = true;

        var line01EndPointIsBetweenLine2EndpointsIntersection2 = aCommon.Methods.inters(line01, line02EndPoint); //this does the line version
        if (line01EndPointIsBetweenLine2EndpointsIntersection2 != null)
            if (line01EndPointIsBetweenLine2EndpointsIntersection2.Length > 0)
                if (line01EndPointIsBetweenLine2EndpointsIntersection2[0].isBetween(line01StartPoint, line01EndPoint)
                    || line01EndPointIsBetweenLine2EndpointsIntersection2[0] == line01StartPoint ||
                    line01EndPointIsBetweenLine2EndpointsIntersection2[0] == line01EndPoint)
                    line01EndPointIsBetweenLine2Endpoints = true;

        //After looking at both, if both are true, then offset won't work we have to use wall to wall
        if (line01StartPointIsBetweenLine2Endpoints && line01EndPointIsBetweenLine2Endpoints) return true;

        //This section tests the other Line's EndPoints versus the first Line's Endpoints
        var line02StartPointIsBetweenLine1EndpointsIntersection = aCommon.Methods.inters(line02, line01StartPoint); //this does the line version
        // Same test in the opposite direction: line01's endpoints against line02, measured between
        // line02's endpoints.
        if (line02StartPointIsBetweenLine1EndpointsIntersection != null)
            if (line02StartPointIsBetweenLine1EndpointsIntersection.Length > 0)
                if (line02StartPointIsBetweenLine1EndpointsIntersection[0].isBetween(line02StartPoint, line02EndPoint)
                    || line02StartPointIsBetweenLine1EndpointsIntersection[0] == line02StartPoint ||
                    line02StartPointIsBetweenLine1EndpointsIntersection[0] == line02EndPoint)
                    line02StartPointIsBetweenLine1Endpoints = true;

        var line02EndPointIsBetweenLine1EndpointsIntersection = aCommon.Methods.inters(line02, line01EndPoint); //this does the line version
        if (line02EndPointIsBetweenLine1EndpointsIntersection != null)
            if (line02EndPointIsBetweenLine1EndpointsIntersection.Length > 0)
                if (line02EndPointIsBetweenLine1EndpointsIntersection[0].isBetween(line02StartPoint, line02EndPoint)
                    || line02EndPointIsBetweenLine1EndpointsIntersection[0] == line02StartPoint ||
                    line02EndPointIsBetweenLine1EndpointsIntersection[0] == line02EndPoint)
                    line02EndPointIsBetweenLine1Endpoints = true;

        //After looking at both, if both are true, then offset won't work we have to use wall to wall
        if (line02StartPointIsBetweenLine1Endpoints && line02EndPointIsBetweenLine1Endpoints) return true;

        // Reached only when each line has exactly one endpoint flagged against the other, since
        // two flags on either side already returned true. The distance between the two matching
        // returned points is then the diagonal across the overlap.
        if ((line01StartPointIsBetweenLine2Endpoints || line01EndPointIsBetweenLine2Endpoints) &&
            (line02StartPointIsBetweenLine1Endpoints || line02EndPointIsBetweenLine1Endpoints))
        {
            var closeEnoughDistance = 0.0;

            // The four branches cover every pairing of one flag from each side, so a distance is
            // always measured here; it stays 0 only when the two points coincide.
            if (line01StartPointIsBetweenLine2Endpoints && line02EndPointIsBetweenLine1Endpoints)
                closeEnoughDistance = line01StartPointIsBetweenLine2EndpointsIntersection[0]
                    .DistanceTo(line02EndPointIsBetweenLine1EndpointsIntersection[0]);
            else if (line01StartPointIsBetweenLine2Endpoints && line02StartPointIsBetweenLine1Endpoints)
                closeEnoughDistance = line01StartPointIsBetweenLine2EndpointsIntersection[0]
                    .DistanceTo(line02StartPointIsBetweenLine1EndpointsIntersection[0]);
            else if (line01EndPointIsBetweenLine2Endpoints && line02EndPointIsBetweenLine1Endpoints)
                closeEnoughDistance = line01EndPointIsBetweenLine2EndpointsIntersection2[0]
                    .DistanceTo(line02EndPointIsBetweenLine1EndpointsIntersection[0]);
            else if (line01EndPointIsBetweenLine2Endpoints && line02StartPointIsBetweenLine1Endpoints)
                closeEnoughDistance = line01EndPointIsBetweenLine2EndpointsIntersection2[0]
                    .DistanceTo(line02StartPointIsBetweenLine1EndpointsIntersection[0]);

            // The diagonal and the wall width are treated as hypotenuse and leg of a right
            // triangle, so the square root gives the overlap along the wall. Example: diagonal 40
            // and width 24 give sqrt(1600 - 576) = 32, below an opening width of 36, so the method
            // falls through to false. A diagonal shorter than the width takes the square root of a
            // negative number, giving NaN, and NaN >= openingWidth is false.
            if (closeEnoughDistance > 0)
            {
                var width = dordeLin.Methods.getWallWidth(line01, line02);
                var craft = Math.Sqrt(closeEnoughDistance * closeEnoughDistance - width * width);
                if (craft >= openingWidth) return true;
            }
        }

        return false;
    }

    public static void breakWallLine(Transaction acTrans, BlockTableRecord acSpace, Line line, Point3d intersectionPoint0, Point3d intersectionPoint1)
    {
        // Splits line around the span between the two intersection points: the original keeps its
        // start up to the intersection point nearer the start, and a new line runs from the
        // farther one to the old end point, leaving the span between them open. Example: line
        // (0,0)-(100,0) with points (60,0) and (40,0): the midpoint (50,0) lies between the start
        // and (60,0), so the new line is (60,0)-(100,0) and the original becomes (0,0)-(40,0).
        var newLine = new Line();

        // Compare the midpoint of the intersection with the line
        if (aCommon.GeomExt.midPoint(intersectionPoint0, intersectionPoint1).isBetween(line.StartPoint, intersectionPoint0))
        {
            // Create the second line from the remainder
            newLine = new Line(intersectionPoint0, line.EndPoint);

            // Adjust the endpoint of the original line
            line.EndPoint = intersectionPoint1;
        }
        else
        {
            // Create the second line from the remainder
            newLine = new Line(intersectionPoint1, line.EndPoint);

            // Adjust the endpoint of the original line
            line.EndPoint = intersectionPoint0;
        }

        // The new line is built before line.EndPoint moves, which is why it still reaches the old
        // end point; line must be open for write for that change. Both lines then go to
        // setWallLineProperties.
        dordeLin.Methods.setWallLineProperties(acTrans, acSpace, newLine, line);
    }

    /// <summary>
    /// Asks the user to pick the paired line by hand after the automatic lookup failed. Any
    /// exception from MessageBox.Show is swallowed and leaves result at its default None, so
    /// matching starts only when OK was pressed; the result is matchWallLines with height prompting
    /// on, or false.
    /// </summary>
    public static bool errorOtherWallNotFound(ObjectId selectedWallId)
    {
        var matched = false;
        var result = new DialogResult();
        try
        {
            result = MessageBox.Show(
                string.Format("{0}\n\n{1}", "The other wall line for the wall line selected could not\nautomatically be found.", "Please select the other wall line."), "Error",
                MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation);
        }
        catch
        {
        }

        if (result == DialogResult.OK) matched = matchWallLines(selectedWallId, true);
        return matched;
    }

    /// <summary>
    /// Builds a point from three prompts: a base point, then an angle and a distance, both measured
    /// from the base with a dashed rubber-band line. Cancelling or failing any prompt returns
    /// Point3d.Origin, so a caller cannot tell a cancel from a real result at the origin.
    /// </summary>
    public static Point3d fromPoint()
    {
        var acDoc = Application.DocumentManager.MdiActiveDocument;
        var acCurDb = acDoc.Database;
        var pPtOpts = new PromptPointOptions("Enter from point: ");
        var editor = acDoc.Editor;
        var pPtRes = editor.GetPoint(pPtOpts);

        if (pPtRes.Status == PromptStatus.OK)
        {
            var ang = new PromptAngleOptions("Enter angle from point: ");
            ang.UseBasePoint = true;
            ang.BasePoint = pPtRes.Value;
            ang.UseDashedLine = true;
            ang.AllowZero = true;
            var angRes = editor.GetAngle(ang);
            if (angRes.Status == PromptStatus.OK)
            {
                // With OSMODE at 0, running object snaps do not act on the distance pick. The old
                // value is restored right after the prompt and before its status is checked, so it
                // comes back whether or not the user cancelled.
                var currOsModeVarValue = SysVarsGet.getOsMode();
                SysVarsSet.setOsMode(0);
                var dist = new PromptDistanceOptions("Enter distance from point: ");
                dist.UseBasePoint = true;
                dist.BasePoint = pPtRes.Value;
                dist.UseDashedLine = true;
                dist.AllowZero = true;
                var distRes = editor.GetDistance(dist);
                SysVarsSet.setOsMode(currOsModeVarValue);
                if (distRes.Status == PromptStatus.OK)
                {
                    // Polar takes the picked base point, the entered angle and the entered
                    // distance to place the result.
                    var ptInsert = pPtRes.Value.Polar(angRes.Value, distRes.Value);
                    return ptInsert;
                }

                return Point3d.Origin;
            }

            return Point3d.Origin;
        }

        return Point3d.Origin;
    }

    /// <summary>
    /// Creates a new AttributeReference on br for every non-constant attribute definition in btr
    /// and returns, keyed by each new reference's id, the definition's position, alignment point
    /// and whether its justification differs from BaseLeft. Constant definitions get no reference.
    /// Returns null, not an empty dictionary, when btr has no attribute definitions; br must be
    /// open for write so AppendAttribute can add to it.
    /// </summary>
    public static Dictionary<ObjectId, AttInfo> getDictionaryAttributeInformation(Transaction acTrans,
        BlockTableRecord btr, BlockReference br)
    {
        if (btr.HasAttributeDefinitions)
        {
            var dicAttInfo = new Dictionary<ObjectId, AttInfo>();
            foreach (var attId in btr)
            {
                // The block record also holds ordinary entities; the as-cast yields null for them,
                // so only attribute definitions pass.
                var ad = acTrans.GetObject(attId, OpenMode.ForRead) as AttributeDefinition;
                if (ad != null && !ad.Constant)
                {
                    // Get the attributes definition's properties

                    var ar = new AttributeReference();

                    // Set the attribute reference from the attribute
                    // definition then make it part of the collection                   

                    ar.SetAttributeFromBlock(ad, br.BlockTransform);
                    // SetAttributeFromBlock copies the definition's settings, then the position
                    // and, for any justification other than BaseLeft, the alignment point are
                    // moved by the block transform into the insertion's place. BaseLeft text is
                    // placed by Position alone, so its alignment point is left as copied.
                    ar.Position = ad.Position.TransformBy(br.BlockTransform);

                    if (ad.Justify != AttachmentPoint.BaseLeft)
                        ar.AlignmentPoint = ad.AlignmentPoint.TransformBy(br.BlockTransform);

                    // Multiline attributes have their MText content refreshed after the position
                    // change.
                    if (ar.IsMTextAttribute) ar.UpdateMTextAttribute();

                    // Appending to the insertion's attribute collection first ties the reference
                    // to br; AddNewlyCreatedDBObject then hands it to the transaction, so it is
                    // kept on commit and discarded on abort.
                    var arId = br.AttributeCollection.AppendAttribute(ar);
                    acTrans.AddNewlyCreatedDBObject(ar, true);

                    if (dev)
                    {
                        aCommon.Methods.pln($"\nList item: {dicAttInfo.Count}");
                        aCommon.Methods.pln($"\n\tarId: {arId}: ");
                        aCommon.Methods.pln($"\n\tad.Position: {ad.Position}: ");
                        aCommon.Methods.pln($"\n\tad.AlignmentPoint: {ad.AlignmentPoint}: ");
                        aCommon.Methods.pln(
                            $"\n\tad.Justify != AttachmentPoint.BaseLeft: {ad.Justify != AttachmentPoint.BaseLeft}: ");
                    }

                    // The stored points are the definition's own, in block coordinates, not the
                    // transformed values just assigned to the reference.
                    dicAttInfo.Add(arId, new AttInfo(ad.Position, ad.AlignmentPoint,
                        ad.Justify != AttachmentPoint.BaseLeft));
                }
            }

            return dicAttInfo;
        }

        return null;
    }

    /// <summary>
    /// Like getDictionaryAttributeInformation, but re-applies definitions to references already on
    /// br instead of creating new ones. Each definition takes the first reference whose tag matches
    /// case-insensitively and that is not yet claimed, so duplicate tags pair in order: two
    /// definitions tagged QTY take the first and the second QTY reference. A definition with no
    /// unclaimed match is skipped and gets no dictionary entry.
    /// </summary>
    public static Dictionary<ObjectId, AttInfo> getDictionaryAttributeInformationNonNew(Transaction acTrans,
        BlockTableRecord btr, BlockReference br)
    {
        if (btr.HasAttributeDefinitions)
        {
            var dicAttInfo = new Dictionary<ObjectId, AttInfo>();
            // Ids of references already paired, kept across all definitions so one reference is
            // never used twice.
            var arIds = new List<ObjectId>();

            foreach (var attId in btr)
            {
                var ad = acTrans.GetObject(attId, OpenMode.ForRead) as AttributeDefinition;
                if (ad != null && !ad.Constant)
                {
                    if (dev) aCommon.Methods.pln($"\nad.Tag: {ad.Tag}");

                    var ar = (AttributeReference)null;
                    foreach (ObjectId arObj in br.AttributeCollection)
                    {
                        var arT = (AttributeReference)acTrans.GetObject(arObj, OpenMode.ForRead);

                        if (dev) aCommon.Methods.pln($"\naR.Tag: {arT.Tag}");

                        if (arT != null && string.Compare(arT.Tag, ad.Tag, true) == 0 &&
                            !arIds.Contains(arT.ObjectId))
                        {
                            ar = arT;
                            arIds.Add(arT.ObjectId);
                            break;
                        }
                    }

                    if (ar != null)
                    {
                        // The reference was opened for read during the search; UpgradeOpen
                        // switches it to write before its geometry changes.
                        ar.UpgradeOpen();
                        ar.SetAttributeFromBlock(ad, br.BlockTransform);
                        ar.Position = ad.Position.TransformBy(br.BlockTransform);

                        if (ad.Justify != AttachmentPoint.BaseLeft)
                            ar.AlignmentPoint = ad.AlignmentPoint.TransformBy(br.BlockTransform);

                        if (ar.IsMTextAttribute) ar.UpdateMTextAttribute();

                        if (dev)
                        {
                            aCommon.Methods.pln($"\nList item: {dicAttInfo.Count}");
                            aCommon.Methods.pln($"\n\tar.ObjectId: {ar.ObjectId}: ");
                            aCommon.Methods.pln($"\n\tad.Position: {ad.Position}: ");
                            aCommon.Methods.pln($"\n\tad.AlignmentPoint: {ad.AlignmentPoint}: ");
                            aCommon.Methods.pln(
                                $"\n\tad.Justify != AttachmentPoint.BaseLeft: {ad.Justify != AttachmentPoint.BaseLeft}: ");
                        }

                        // Keyed by the existing reference's id; the values are the definition's
                        // untransformed points, as in the other overload.
                        dicAttInfo.Add(ar.ObjectId, new AttInfo(ad.Position, ad.AlignmentPoint,
                            ad.Justify != AttachmentPoint.BaseLeft));
                    }
                }
            }

            return dicAttInfo;
        }

        return null;
    }

    public static double isValidDouble(string z)
    {
        return Convert.ToDouble(aCommon.Methods.DistanceStringTo(z));
    }

    /// <summary>
    /// Returns the parsed number. Convert.ToInt16 throws FormatException for non-numeric text and
    /// OverflowException outside -32768 to 32767, so only values in that range come back, widened
    /// to int; null text gives 0.
    /// </summary>
    public static int isValidInteger(string z)
    {
        return Convert.ToInt16(z);
    }

    public static void loadLastFive(string regFolder, ComboBox cntrl, double[] defaultValues)
    {
        var saveList = new string[] { };
        var values = new double[] { };
        var listToReturn = new double[] { };
        var posibles = Common.Methods.readLast05(regFolder, cntrl.Name);
        if (posibles.Length > 0)
        {
            values = new double[posibles.Length];
            for (var i = 0; i < posibles.Length; i++) values[i] = Convert.ToDouble(posibles[i]);

            // Stored values are copied in order; duplicates among them are kept.
            for (var i = 0; i < values.Length; i++)
            {
                listToReturn = (double[])ResizeArray(listToReturn, listToReturn.Length + 1);
                listToReturn[listToReturn.Length - 1] = values[i];
            }
        }

        for (var i = 0; i < defaultValues.Length; i++)
            if (!listToReturn.Contains(defaultValues[i]))
            {
                listToReturn = (double[])ResizeArray(listToReturn, listToReturn.Length + 1);
                listToReturn[listToReturn.Length - 1] = defaultValues[i];
            }

        saveList = new string[listToReturn.Length];

        for (var i = 0; i < listToReturn.Length; i++) saveList[i] = aCommon.Methods.ToDistance(listToReturn[i]);

        cntrl.Items.AddRange(saveList);
        cntrl.SelectedIndex = 0;
    }

    /// <summary>
    /// Same as the double loadLastFive except for the wallWidth label. Stored entries equal to the
    /// label and values not above 0 are dropped; the int.MaxValue marker written by
    /// saveLastFiveWithWallWidth survives and is shown as the label. If no entry became the label,
    /// it is appended last. Example: stored 2147483647 and 6 with default 4 give Wall Width, 6, 4,
    /// with the numbers formatted by ToDistance.
    /// </summary>
    public static void loadLastFiveWithWallWidth(string regFolder, ComboBox cntrl, double[] defaultValues)
    {
        var saveList = new string[] { };
        var values = new double[] { };
        var listToReturn = new double[] { };
        var posibles = Common.Methods.readLast05(regFolder, cntrl.Name);
        if (posibles.Length > 0)
        {
            for (var i = 0; i < posibles.Length; i++)
                if (posibles[i] != wallWidth)
                {
                    var item = Convert.ToDouble(posibles[i]);
                    if (item > 0)
                    {
                        values = (double[])ResizeArray(values, values.Length + 1);
                        values[values.Length - 1] = item;
                    }
                }

            for (var i = 0; i < values.Length; i++)
                if (values[i] != 0)
                {
                    listToReturn = (double[])ResizeArray(listToReturn, listToReturn.Length + 1);
                    listToReturn[i] = values[i];
                }
        }

        for (var i = 0; i < defaultValues.Length; i++)
            if (!listToReturn.Contains(defaultValues[i]))
            {
                listToReturn = (double[])ResizeArray(listToReturn, listToReturn.Length + 1);
                listToReturn[listToReturn.Length - 1] = defaultValues[i];
            }

        saveList = new string[listToReturn.Length];

        // int.MaxValue converted to double compares equal to the value parsed back from
        // 2147483647, so the saved marker maps back to the label here.
        for (var i = 0; i < listToReturn.Length; i++)
            if (listToReturn[i] != int.MaxValue)
                saveList[i] = aCommon.Methods.ToDistance(listToReturn[i]);
            else
                saveList[i] = wallWidth;

        if (!saveList.Contains(wallWidth))
        {
            saveList = (string[])ResizeArray(saveList, saveList.Length + 1);
            saveList[saveList.Length - 1] = wallWidth;
        }

        cntrl.Items.AddRange(saveList);
        cntrl.SelectedIndex = 0;
    }

    /// <summary>
    /// Integer version of loadLastFive: stored entries are parsed with Convert.ToInt16 and shown
    /// with ToString instead of ToDistance.
    /// </summary>
    public static void loadLastFive(string regFolder, ComboBox cntrl, int[] defaultValues)
    {
        var saveList = new string[] { };
        var values = new int[] { };
        var listToReturn = new int[] { };
        var posibles = Common.Methods.readLast05(regFolder, cntrl.Name);
        if (posibles.Length > 0)
        {
            values = new int[posibles.Length];
            for (var i = 0; i < posibles.Length; i++) values[i] = Convert.ToInt16(posibles[i]);

            for (var i = 0; i < values.Length; i++)
            {
                listToReturn = (int[])ResizeArray(listToReturn, listToReturn.Length + 1);
                listToReturn[listToReturn.Length - 1] = values[i];
            }
        }

        for (var i = 0; i < defaultValues.Length; i++)
            if (!listToReturn.Contains(defaultValues[i]))
            {
                listToReturn = (int[])ResizeArray(listToReturn, listToReturn.Length + 1);
                listToReturn[listToReturn.Length - 1] = defaultValues[i];
            }

        saveList = new string[listToReturn.Length];

        for (var i = 0; i < listToReturn.Length; i++) saveList[i] = listToReturn[i].ToString();

        cntrl.Items.AddRange(saveList);
        cntrl.SelectedIndex = 0;
    }

    /// <summary>
    /// Replaces the box's items with the part numbers readLast50 returns under lstPartNumber; when
    /// nothing is stored the existing items stay. The first item is selected whenever any exist.
    /// </summary>
    public static void loadPartNumbers(ComboBox cmboxPartNumber)
    {
        var posibles = Common.Methods.readLast50(OemPn.regFolder, "lstPartNumber");
        if (posibles.Length != 0)
        {
            cmboxPartNumber.Items.Clear();
            cmboxPartNumber.Items.AddRange(posibles);
        }

        if (cmboxPartNumber.Items.Count > 0) cmboxPartNumber.SelectedIndex = 0;
    }

    /// <summary>
    /// ListBox form of the overload above; Refresh redraws the list after the replacement.
    /// </summary>
    public static void loadPartNumbers(ListBox lstPartNumber)
    {
        var posibles = Common.Methods.readLast50(OemPn.regFolder, "lstPartNumber");
        if (posibles.Length != 0)
        {
            lstPartNumber.Items.Clear();
            lstPartNumber.Items.AddRange(posibles);
            lstPartNumber.Refresh();
        }

        if (lstPartNumber.Items.Count > 0) lstPartNumber.SelectedIndex = 0;
    }

    /// <summary>
    /// Lists the active manufacturer names behind an extra first entry, ALL ACTIVE MANUFACTURES, at
    /// index 0. When there are none, the manufacturer form is shown once and the method calls
    /// itself to reload.
    /// </summary>
    public static void loadManufactures(ComboBox cmboxManufactures)
    {
        // Load Manufactures drop-down
        var posibles = psCommon.Methods.getActiveManufactureName();
        if (posibles.Length != 0)
        {
            cmboxManufactures.Items.Clear();
            cmboxManufactures.Items.Add("ALL ACTIVE MANUFACTURES");
            cmboxManufactures.Items.AddRange(posibles);
        }

        // counter stops the recursion: the first empty call shows the form, sets counter to 1 and
        // recurses; if the list is still empty, the inner call skips the form because counter is
        // no longer below 1. Both calls reset counter to 0 on the way out, so the next top-level
        // call can offer the form again.
        if (cmboxManufactures.Items.Count == 0 && counter < 1)
        {
            var OemFrm = new oemPnForm();
            OemFrm.ShowDialog();
            counter += 1;
            loadManufactures(cmboxManufactures);
        }

        // When the recursive call already filled and selected the box, this selects index 0 again.
        if (cmboxManufactures.Items.Count > 0) cmboxManufactures.SelectedIndex = 0;

        counter = 0;
    }

    /// <summary>
    /// Builds the height list in three stages: passed heights above 0, then stored heights that are
    /// also defaults and not yet listed, then every remaining default. Stored heights that are not
    /// defaults are dropped. Example: if defaultWallHeights were 96, 120 and 132, passed {120} and
    /// stored {100, 96} give 120, 96, 132.
    /// </summary>
    public static void loadWallHeights(string regFolder, ComboBox cmbbxHeight, double[] passedWallHeights)
    {
        var posibles = new double[] { };
        var listToReturn = new double[] { };

        if (passedWallHeights != null)
            if (Enumerable.Count(passedWallHeights) > 0)
            {
                for (var i = 0; i < passedWallHeights.Length; i++)
                    if (passedWallHeights[i] > 0)
                    {
                        posibles = (double[])ResizeArray(posibles, posibles.Length + 1);
                        posibles[posibles.Length - 1] = passedWallHeights[i];
                    }
            }

        var values = new double[] { };
        var lastUsed = Common.Methods.readLast05(regFolder, "cmbbxHeight");
        if (lastUsed.Length != 0)
        {
            values = new double[lastUsed.Length];
            for (var i = 0; i < lastUsed.Length; i++) values[i] = Convert.ToDouble(lastUsed[i]);
        }

        if (values.Length != 0)
            for (var i = 0; i < values.Length; i++)
                if (Wall.defaultWallHeights.Contains(values[i]) && !posibles.Contains(values[i]))
                {
                    posibles = (double[])ResizeArray(posibles, posibles.Length + 1);
                    posibles[posibles.Length - 1] = values[i];
                }

        for (var i = 0; i < Wall.defaultWallHeights.Length; i++)
            if (!posibles.Contains(Wall.defaultWallHeights[i]))
            {
                posibles = (double[])ResizeArray(posibles, posibles.Length + 1);
                posibles[posibles.Length - 1] = Wall.defaultWallHeights[i];
            }

        var saveList = new string[posibles.Length];

        for (var i = 0; i < posibles.Length; i++) saveList[i] = aCommon.Methods.ToDistance(posibles[i]);

        cmbbxHeight.Items.AddRange(saveList);
        // posibles and saveList share one order, so the index of 132 in posibles selects the same
        // entry in the box; in the example above that is index 2.
        if (posibles.Contains(132d))
            cmbbxHeight.SelectedIndex = Array.IndexOf(posibles, 132d);
        else
            cmbbxHeight.SelectedIndex = 0;
    }

    /// <summary>
    /// Shows one of the two layer sets: in plan view the 2D layer is thawed and the 3D layer frozen
    /// with attribute display normal; in any other view it is the reverse with attribute display
    /// off. A layer that does not exist is left alone, but the attribute mode is set either way.
    /// </summary>
    public static void managePs2dPs3dLayers()
    {
        var ps2dLayerName = Layers.ps2dLayerName;
        var ps3dLayerName = Layers.ps3dLayerName;
        var ps2dLayerExists = layerTools.Methods.existLayer(ps2dLayerName);
        var ps3dLayerExists = layerTools.Methods.existLayer(ps3dLayerName);
        if (aCommon.Methods.isPlanView())
        {
            if (ps2dLayerExists) Layers.thawPs2dLayer();
            if (ps3dLayerExists) Layers.freezePs3dLayer();
            SysVarsSet.setAttModeNormal();
        }
        else
        {
            if (ps2dLayerExists) Layers.freezePs2dLayer();
            if (ps3dLayerExists) Layers.thawPs3dLayer();
            SysVarsSet.setAttModeOff();
        }
    }

    /// <summary>
    /// Prompts for one line and hands it to the two-argument overload with height prompting on;
    /// returns false when the pick is cancelled or does not yield exactly one line.
    /// </summary>
    public static bool matchWallLines()
    {
        var ss = selectionSetTools.Methods.ssGetSingleLine("Select a line: ");
        if (ss != null)
            if (ss.Count == 1)
                return matchWallLines(ss.GetObjectIds()[0], true);

        return false;
    }

    /// <summary>
    /// Pairs the given line with a second picked line by writing wall extended data to both, each
    /// naming the other's ObjectId. The first line stays highlighted while the second is picked.
    /// Returns true only after a commit; every other path ends with the transaction disposed
    /// uncommitted, which aborts it.
    /// </summary>
    public static bool matchWallLines(ObjectId selectedWallId, bool worryAboutHeight)
    {
        using var acTrans = Application.DocumentManager.MdiActiveDocument.TransactionManager.StartTransaction();
        var selectedWall = (Line)acTrans.GetObject(selectedWallId, OpenMode.ForRead);
        if (selectedWall != null)
        {
            selectedWall.Highlight();
            var ss2 = selectionSetTools.Methods.ssGetSingleLine("Select the other line: ");
            if (ss2 != null)
                if (ss2.Count == 1)
                {
                    var otherWallId = ss2.GetObjectIds()[0];
                    // Picking the same line again ends without pairing.
                    if (otherWallId != selectedWall.ObjectId)
                    {
                        var otherWall = (Line)acTrans.GetObject(otherWallId, OpenMode.ForRead);
                        // resolveWallHeightDifferences returns the shared height, the height
                        // chosen in its dialog, or 0 when the dialog was cancelled or nothing
                        // above 0 was chosen.
                        var height = resolveWallHeightDifferences(selectedWallId, otherWallId);
                        var wallWidth = dordeLin.Methods.getWallWidth(selectedWall, otherWall);
                        var angle = Angles.Degrees_Radians_Conversion(
                            dordeLin.Methods.getAngleBetweenWallLines(selectedWall, otherWall), true);

                        // A negative height gets a fallback: 96 when worryAboutHeight is false,
                        // otherwise whatever WallHeightMethod returns. A height of exactly 0, as
                        // from a cancelled dialog, gets none, fails the height > 0 test and leads
                        // to the general failure message.
                        if (!worryAboutHeight && height < 0)
                            height = 96;
                        else if (height < 0)
                            height = dordeLin.WallHeight.WallHeightMethod(selectedWallId, otherWallId);

                        if (selectedWall != null && otherWall != null && height > 0)
                        {
                            // The two calls mirror each other, so either line can find its
                            // partner.
                            Wall.applyWallXData(Wall.xDataWallSeg, selectedWall.Handle.ToString(), height,
                                otherWall.ObjectId);
                            Wall.applyWallXData(Wall.xDataWallSeg, otherWall.Handle.ToString(), height,
                                selectedWall.ObjectId);
                            selectedWall.Unhighlight();
                            acTrans.Commit();
                            return true;
                        }

                        if (selectedWall != null && otherWall != null && height < 0)
                            aCommon.Methods.pln(
                                "The lines were unsuccessful made into wall lines because neither line has a wall height.  A future version of this command will allow you to select a wall height.  It is suggested you redraw the wall with the psDrawWall command.");
                        else if (selectedWall != null || otherWall != null)
                            aCommon.Methods.pln(
                                "The lines were unsuccessful made into wall lines.  It is suggested you redraw the wall with the psDrawWall command.");
                    }
                }

            // Reached on the failed paths after the first line was read, so the highlight from
            // above is cleared there too.
            selectedWall.Unhighlight();
        }

        return false;
    }

    public static void obj_SubObjectModified(object sender, ObjectEventArgs e)
    {
    }

    /// <summary>
    /// Point-monitor handler: when the entity under the cursor is a wall segment with a paired
    /// line, both lines are drawn as wide transient polylines. Nothing is added to the database;
    /// each polyline is disposed right after it is drawn.
    /// </summary>
    public static void pointMonitor_WallLine(object sender, PointMonitorEventArgs e)
    {
        var pickedEntities = e.Context.GetPickedEntities();

        if (pickedEntities.Length > 0)
        {
            var ftPath = pickedEntities[0];

            using var acTrans = Application.DocumentManager.MdiActiveDocument.TransactionManager.StartTransaction();
            var ftPathEntity = (Entity)acTrans.GetObject(ftPath.GetObjectIds()[0], OpenMode.ForRead);
            if (dordeLin.Methods.isWallSegment(ftPath.GetObjectIds()[0]))
            {
                // Convert2d projects the 3D endpoints onto this XY plane for the 2D polyline
                // vertices.
                var plane = new Plane(new Point3d(0.0, 0.0, 0.0), Vector3d.ZAxis);
                var viewport = e.Context.DrawContext.Viewport;
                // pixelWidth is the drawing-unit length covering 4 pixels at the current zoom:
                // with 2 pixels per unit it is 4 / 2 = 2 units. Using it as both start and end
                // width keeps the highlight the same thickness on screen at any zoom.
                var pixelsPerUnitVec = viewport.GetNumPixelsInUnitSquare(e.Context.RawPoint);
                var pixelWidth = 4.0 / pixelsPerUnitVec.X;
                var halfPixelWidth = pixelWidth / 40;

                var selectedWall = (Line)acTrans.GetObject(ftPathEntity.ObjectId, OpenMode.ForRead);
                // This id is the paired line found through the handle, not the line under the
                // cursor; a null id means no partner and nothing is drawn.
                var selectedWallId = aCommon.Methods.objectIDFromHandle(
                    Application.DocumentManager.MdiActiveDocument.Database,
                    dordeLin.Methods.getOtherWallLineHandle(selectedWall.ObjectId));
                if (!selectedWallId.IsNull)
                {
                    var selectedOtherWall = (Line)acTrans.GetObject(selectedWallId, OpenMode.ForRead);
                    if (selectedWall != null && selectedOtherWall != null)
                    {
                        var polyline1 = new Polyline(2);
                        polyline1.AddVertexAt(0,
                            selectedWall.StartPoint.Convert2d((PlanarEntity)plane),
                            0, pixelWidth, pixelWidth);
                        polyline1.AddVertexAt(1,
                            selectedWall.EndPoint.Convert2d((PlanarEntity)plane),
                            0, pixelWidth, pixelWidth);
                        polyline1.Highlight();
                        e.Context.DrawContext.Geometry.Draw((Drawable)polyline1);
                        polyline1.Dispose();

                        var polyline2 = new Polyline(2);
                        polyline2.AddVertexAt(0,
                            selectedOtherWall.StartPoint.Convert2d((PlanarEntity)plane),
                            0, pixelWidth, pixelWidth);
                        polyline2.AddVertexAt(1,
                            selectedOtherWall.EndPoint.Convert2d((PlanarEntity)plane),
                            0, pixelWidth, pixelWidth);
                        polyline2.Highlight();
                        e.Context.DrawContext.Geometry.Draw((Drawable)polyline2);
                        polyline2.Dispose();
                    }
                }
            }

            // The transaction is used only for reads; committing just ends it.
            acTrans.Commit();
        }
    }

    /// <summary>
    /// Removes one subscription added by addSysVarAppEvent.
    /// </summary>
    public static void removeSysVarAppEvent()
    {
        Application.SystemVariableChanged -= appSysVarChanged;
    }

    /// <summary>
    /// Returns the shared height without a dialog when both lines report the same value, even when
    /// that value is not positive, which is what lets the negative fallback in matchWallLines
    /// apply. When they differ, only heights above 0 are offered in WallHeightForm after an alert
    /// shows both; the result is the chosen height if the form ends with OK and it is above 0, else
    /// 0. Example: heights 96 and 0 offer just 96.
    /// </summary>
    public static double resolveWallHeightDifferences(ObjectId selectedWallId, ObjectId otherWallId)
    {
        double heightToAssign = 0;
        var selectedWallHeight = dordeLin.Methods.getWallHeight(selectedWallId);
        var otherWallHeight = dordeLin.Methods.getWallHeight(otherWallId);
        if (selectedWallHeight != otherWallHeight)
        {
            var posibles = new double[] { };
            if (selectedWallHeight > 0)
            {
                posibles = (double[])ResizeArray(posibles, posibles.Length + 1);
                posibles[posibles.Length - 1] = selectedWallHeight;
            }

            if (otherWallHeight > 0)
            {
                posibles = (double[])ResizeArray(posibles, posibles.Length + 1);
                posibles[posibles.Length - 1] = otherWallHeight;
            }

            var wallHeightForm = new WallHeightForm(posibles);
            Application.ShowAlertDialog(string.Format(
                "{0}{1}{2}{3}{4}{5}",
                "The wall height of the two wall lines selected to match.\n\t",
                "First selected wall height: ", selectedWallHeight,
                "\n\tSecond selected wall height: ", otherWallHeight,
                "\nPlease select a wall height on the following dialog."));
            wallHeightForm.StartPosition = FormStartPosition.CenterParent;
            // ShowModalDialog with AutoCAD's main window as owner blocks until the form closes, so
            // DialogResult and wallHeight are final when read below.
            Autodesk.AutoCAD.ApplicationServices.Application.ShowModalDialog(Application.MainWindow.Handle, wallHeightForm, false);
            if (wallHeightForm.DialogResult == DialogResult.OK)
                if (wallHeightForm.wallHeight > 0)
                    heightToAssign = wallHeightForm.wallHeight;
        }
        else
        {
            heightToAssign = selectedWallHeight;
        }

        return heightToAssign;
    }

    /// <summary>
    /// Publishes a found part to insertPn, taking the whole array, the part number from slot 1 and
    /// the catalog code from slot 4, then saves a part-number history through saveLast10. The
    /// history starts with the typed text when it differs from the found part number, followed by
    /// each box item not already in it, stopping at 10 entries.
    /// </summary>
    private static void searchingPartnumber(string partNumber, Editor acActiveDocEd, string[] crossRefValues,
        ComboBox cmboxPartNumber)
    {
        if (dev) acActiveDocEd.WriteMessage("\n\nThe string arrry variable \"crossRefValues\" has been validated.");

        insertPn.crossRefValues = crossRefValues;
        insertPn.fPartNum = crossRefValues[1];
        insertPn.fCatalogCode = crossRefValues[4];
        if (dev)
            acActiveDocEd.WriteMessage(
                "\n\nThe fPartNum and fCatalogCode string variables have been set in prideRa.inserPn.");

        // Collecting the part numbers for saving...
        if (dev) acActiveDocEd.WriteMessage("\n\n\t***\tStarted collecting part numbers entered.\t***");

        // Collect part numbers for entering with wild card, if necessary...
        if (dev)
            acActiveDocEd.WriteMessage(
                "\n\n\t\t**\tStart collecting the wildcard part number entered, if necessary.\t**");

        var collectEnteredWildCards = 0;
        var enteredPartNumbers = new string[10];
        enteredPartNumbers[0] = crossRefValues[1];
        if (partNumber.Contains("*") && Common.valid.str(crossRefValues[1]))
        {
            enteredPartNumbers[1] = partNumber;
            collectEnteredWildCards = 2;
        }
        else
        {
            collectEnteredWildCards = 1;
        }

        if (dev)
            acActiveDocEd.WriteMessage(
                "\n\n\t\t**\tEnd collecting the wildcard part number entered, if necessary.\t**");

        // Collect the other part numbers that might have been entered
        if (dev) acActiveDocEd.WriteMessage("\n\n\t\t**\tStart collecting all other part number entered.\t**");

        // The array gets one slot per box item, plus one for the typed text when it differs from
        // the found number and the box holds fewer than 10 items. Example: items A and B, typed A*
        // and found A1 give three slots, filled A*, A, B.
        var listOfComboBoxAndEnteredPartNumbers = cmboxPartNumber.Items.Count;
        if (listOfComboBoxAndEnteredPartNumbers < 10 && partNumber != insertPn.fPartNum)
            listOfComboBoxAndEnteredPartNumbers += 1;

        string[] savePartNumberToRegistry = new string[listOfComboBoxAndEnteredPartNumbers];

        // The counter is reset here and reused as the write position into
        // savePartNumberToRegistry.
        collectEnteredWildCards = 0;

        if (insertPn.fPartNum != partNumber)
        {
            savePartNumberToRegistry[collectEnteredWildCards] = partNumber;
            collectEnteredWildCards += 1;
        }

        foreach (string listedPartNumber in cmboxPartNumber.Items)
        {
            // Items already present are skipped, so a box item equal to the typed text is not
            // stored twice.
            if (!savePartNumberToRegistry.Contains(listedPartNumber))
            {
                savePartNumberToRegistry[collectEnteredWildCards] = listedPartNumber;
                collectEnteredWildCards += 1;
            }

            if (collectEnteredWildCards == 10) break;
        }

        if (dev) acActiveDocEd.WriteMessage("\n\n\t\t**\tEnded collecting all other part number entered.\t**");

        if (dev) acActiveDocEd.WriteMessage("\n\n\t***\tEnded collecting part numbers entered.\t***");

        // Writing the part numbers...
        if (dev) acActiveDocEd.WriteMessage("\n\n\t***\tStarted saving part numbers entered.\t***");
        // The found part number goes as its own argument next to the history array.
        Common.Methods.saveLast10(OemPn.regFolder, "cmboxPartNumber", insertPn.fPartNum,
            savePartNumberToRegistry);
        if (dev) acActiveDocEd.WriteMessage("\n\n\t***\tEnded saving part numbers entered.\t***");
    }

    /// <summary>
    /// ListBox form of the overload above, with the same array sizing and the same stored name,
    /// cmboxPartNumber.
    /// </summary>
    private static void searchingPartnumber(string partNumber, Editor acActiveDocEd, string[] crossRefValues,
        ListBox lstPartNumber)
    {
        if (dev) acActiveDocEd.WriteMessage("\n\nThe string arrry variable \"crossRefValues\" has been validated.");

        insertPn.crossRefValues = crossRefValues;
        insertPn.fPartNum = crossRefValues[1];
        insertPn.fCatalogCode = crossRefValues[4];
        if (dev)
            acActiveDocEd.WriteMessage(
                "\n\nThe fPartNum and fCatalogCode string variables have been set in prideRa.inserPn.");

        // Collecting the part numbers for saving...
        if (dev) acActiveDocEd.WriteMessage("\n\n\t***\tStarted collecting part numbers entered.\t***");

        // Collect part numbers for entering with wild card, if necessary...
        if (dev)
            acActiveDocEd.WriteMessage(
                "\n\n\t\t**\tStart collecting the wildcard part number entered, if necessary.\t**");

        var collectEnteredWildCards = 0;
        var enteredPartNumbers = new string[10];
        enteredPartNumbers[0] = crossRefValues[1];
        if (partNumber.Contains("*") && Common.valid.str(crossRefValues[1]))
        {
            enteredPartNumbers[1] = partNumber;
            collectEnteredWildCards = 2;
        }
        else
        {
            collectEnteredWildCards = 1;
        }

        if (dev)
            acActiveDocEd.WriteMessage(
                "\n\n\t\t**\tEnd collecting the wildcard part number entered, if necessary.\t**");

        // Collect the other part numbers that might have been entered
        if (dev) acActiveDocEd.WriteMessage("\n\n\t\t**\tStart collecting all other part number entered.\t**");

        var listOfComboBoxAndEnteredPartNumbers = lstPartNumber.Items.Count;
        if (listOfComboBoxAndEnteredPartNumbers < 10 && partNumber != insertPn.fPartNum)
            listOfComboBoxAndEnteredPartNumbers += 1;

        var savePartNumberToRegistry = new string[listOfComboBoxAndEnteredPartNumbers];

        collectEnteredWildCards = 0;

        if (insertPn.fPartNum != partNumber)
        {
            savePartNumberToRegistry[collectEnteredWildCards] = partNumber;
            collectEnteredWildCards += 1;
        }

        foreach (string listedPartNumber in lstPartNumber.Items)
        {
            if (!savePartNumberToRegistry.Contains(listedPartNumber))
            {
                savePartNumberToRegistry[collectEnteredWildCards] = listedPartNumber;
                collectEnteredWildCards += 1;
            }

            if (collectEnteredWildCards == 10) break;
        }

        if (dev) acActiveDocEd.WriteMessage("\n\n\t\t**\tEnded collecting all other part number entered.\t**");

        if (dev) acActiveDocEd.WriteMessage("\n\n\t***\tEnded collecting part numbers entered.\t***");

        // Writing the part numbers...
        if (dev) acActiveDocEd.WriteMessage("\n\n\t***\tStarted saving part numbers entered.\t***");
        Common.Methods.saveLast10(OemPn.regFolder, "cmboxPartNumber", insertPn.fPartNum,
            savePartNumberToRegistry);
        if (dev) acActiveDocEd.WriteMessage("\n\n\t***\tEnded saving part numbers entered.\t***");
    }

    /// <summary>
    /// Looks up the typed part number in the part fields filled by ReadXmlFile. An index of -1
    /// from the form means all active manufacturers are tried in turn until one gives valid values
    /// at indexes 0, 1 and 4. If none does, the user may retry with "*" appended as a wildcard.
    /// Returns null when the user declines or nothing is found.
    /// </summary>
    public static string[] runPartNumber(ComboBox cmboxPartNumber)
    {
        var crossRefValues = new string[] { };

        var acDoc = Application.DocumentManager.MdiActiveDocument;
        var acActiveDocEd = acDoc.Editor;
        // The typed text is trimmed; when Common.valid.str rejects it, the lookup is skipped and
        // the empty array from above is returned rather than null.
        var partNumber = cmboxPartNumber.Text.Trim();
        if (Common.valid.str(partNumber))
        {
            var autoEnterpriseCodes = psCommon.Methods.getActiveManufactureCode();
            // indexActiveManuf comes from the manufacturer form: -1 selects the all-manufacturers
            // search below, any other value indexes the active code list directly.
            var selectedEnterpriseCodeIndex = oemPnForm.indexActiveManuf;
            var totalActiveManufactures = Enumerable.Count(autoEnterpriseCodes);
            var windows64Bit = Window.Is64BitOperatingSystem;
            string enterpriseCode = "";
            // The array is built from the static fields ReadXmlFile filled, so ReadXmlFile has to
            // run before a lookup to get current values.
            crossRefValues = XMLFileToCrossRef(crossRefValues);
            if (selectedEnterpriseCodeIndex == -1)
            {

                var foundPartNumber = false;
                selectedEnterpriseCodeIndex = 0;
                do
                {
                    enterpriseCode = autoEnterpriseCodes[selectedEnterpriseCodeIndex];
                    if (Common.valid.str(crossRefValues[0]) && Common.valid.str(crossRefValues[1]) && Common.valid.str(crossRefValues[4]))
                    {
                        searchingPartnumber(partNumber, acActiveDocEd, crossRefValues, cmboxPartNumber);
                        foundPartNumber = true;
                    }
                    selectedEnterpriseCodeIndex++;
                } while (totalActiveManufactures > selectedEnterpriseCodeIndex && !foundPartNumber);
                // The index is incremented after each test, so it ends one past the manufacturer
                // tested when the loop stopped: success on the first pass leaves 1.
                _currentActiveManufactureIndex = selectedEnterpriseCodeIndex;
                _currentActiveManufacture = crossRefValues[0];
                if (!foundPartNumber)
                {
                    var result = MessageBox.Show("Part Number " + partNumber + " was not found in all active manufactures. Would you like to perform a wild card search on this part number?", "CI Library", MessageBoxButtons.YesNo, MessageBoxIcon.Error);
                    if (result == DialogResult.Yes)
                    {
                        foundPartNumber = false;
                        selectedEnterpriseCodeIndex = 0;
                        // The retry appends * to the typed part number; when a search succeeds,
                        // searchingPartnumber stores that text first in the history because it
                        // differs from the found number.
                        partNumber = partNumber + "*";
                        do
                        {
                            enterpriseCode = autoEnterpriseCodes[selectedEnterpriseCodeIndex];
                            if (Common.valid.str(crossRefValues[0]) && Common.valid.str(crossRefValues[1]) && Common.valid.str(crossRefValues[4]))
                            {
                                searchingPartnumber(partNumber, acActiveDocEd, crossRefValues, cmboxPartNumber);
                                foundPartNumber = true;
                            }
                            selectedEnterpriseCodeIndex++;
                        } while (totalActiveManufactures > selectedEnterpriseCodeIndex && !foundPartNumber);
                        _currentActiveManufactureIndex = selectedEnterpriseCodeIndex;
                        if (!foundPartNumber)
                        {
                            result = MessageBox.Show("Performing a wild card search on the Part Number " + partNumber + " was not found in all active manufactures ", "CI Library", MessageBoxButtons.OK, MessageBoxIcon.Information);
                            return null;
                        }
                    }
                    else
                    {
                        return null;
                    }
                }
            }
            else
            {
                // A specific manufacturer: its code comes from the same index and is used here
                // only in diagnostics and messages.
                enterpriseCode = autoEnterpriseCodes[selectedEnterpriseCodeIndex];
                if (dev)
                {
                    acActiveDocEd.WriteMessage("\n" + "ActiveEnterpriseCode string variable (from psCommon.Methods.getPsActiveEnterpriseCode()) value:" + "\n\t");
                    if (enterpriseCode != null)
                        acActiveDocEd.WriteMessage(enterpriseCode);
                    else
                        acActiveDocEd.WriteMessage("NULL");

                    acActiveDocEd.WriteMessage("\n" + "partNumber string variable (from form) value:" + "\n\t");
                    if (partNumber != null)
                        acActiveDocEd.WriteMessage(partNumber);
                    else
                        acActiveDocEd.WriteMessage("NULL");
                }

                if (dev)
                {
                    if (enterpriseCode != null)
                    {
                        acActiveDocEd.WriteMessage("\n" + "Total number of strings in \"crossRefValues\" string array variable:" + "\n\t" + crossRefValues.Length.ToString());
                        acActiveDocEd.WriteMessage("\n" + "Individual string value in \"crossRefValues\" string array variable (from psCommon.LookupCrossRef.CrossRef()) value:");
                        for (var i = 0; i < crossRefValues.Length; i++)
                            acActiveDocEd.WriteMessage("\n\t" + i.ToString() + ":\t" + crossRefValues[i]);
                    }
                    else
                    {
                        acActiveDocEd.WriteMessage("NULL");
                    }

                    acActiveDocEd.WriteMessage("\n" + "partNumber string variable (from form) value:" + "\n\t");
                    if (partNumber != null)
                        acActiveDocEd.WriteMessage(partNumber);
                    else
                        acActiveDocEd.WriteMessage("NULL");
                }

                // A part number from the file that already contains * is reported below as a
                // failed cross-reference.
                if (crossRefValues != null && !crossRefValues[1].Contains("*"))
                {
                    if (Common.valid.str(crossRefValues[0]) && Common.valid.str(crossRefValues[1]) && Common.valid.str(crossRefValues[4]))
                    {
                        searchingPartnumber(partNumber, acActiveDocEd, crossRefValues, cmboxPartNumber);
                    }
                    else
                    {
                        
                        // Names are re-read only to word the message; one index is used for both
                        // the code list and the name list, so their orders have to match.
                        autoEnterpriseCodes = psCommon.Methods.getActiveManufactureName();
                        selectedEnterpriseCodeIndex = oemPnForm.indexActiveManuf;
                        var selectedEnterpriseName = autoEnterpriseCodes[selectedEnterpriseCodeIndex];
                        
                        var result = MessageBox.Show("Part Number " + partNumber + " was not found in " + selectedEnterpriseName + " (" + enterpriseCode + ") Enterprise Catalogs. Would you like to perform a wild card search on this part number?", "CI Library", MessageBoxButtons.YesNo, MessageBoxIcon.Error);
                        if (result == DialogResult.Yes)
                        {
                            partNumber = partNumber + "*";
                            if (crossRefValues != null && !crossRefValues[1].Contains("*"))
                            {
                                if (Common.valid.str(crossRefValues[0]) && Common.valid.str(crossRefValues[1]) && Common.valid.str(crossRefValues[4]))
                                {
                                    searchingPartnumber(partNumber, acActiveDocEd, crossRefValues, cmboxPartNumber);
                                }

                                else
                                {
                                    MessageBox.Show("Part Number " + partNumber + " was not found in " + selectedEnterpriseName + " (" + enterpriseCode + ") Enterprise Catalogs.", "CI Library", MessageBoxButtons.OK, MessageBoxIcon.Information);
                                    return null;
                                }
                            }
                            else
                            {

                                var result2 = MessageBox.Show("Performing a wild card search on the Part Number " + partNumber + " was not found in " + selectedEnterpriseName + " (" + enterpriseCode + ") Enterprise Catalogs.", "CI Library", MessageBoxButtons.OK, MessageBoxIcon.Information);
                                return null;
                            }
                        }
                        else
                        {
                            return null;
                        }
                    }
                }
                else
                {
                    MessageBox.Show("There was an issue with the call to CrossRef with the Enterprise Code of " + enterpriseCode + " the part number " + partNumber + " and no catalog code", "CI Library", MessageBoxButtons.OK, MessageBoxIcon.Error);

                    return null;
                }
            }
        }

        return crossRefValues;
    }

    /// <summary>
    /// Lookup for the ListBox form: it takes the PartNumber field from the export file instead of
    /// the control's text and has no wildcard retry. A -1 index gives a null code, since there is
    /// no all-manufacturers search here. The array is returned whether or not slots 0, 1 and 4 pass
    /// the checks; only a passing one is saved to history, and a rejected PartNumber gives an empty
    /// array.
    /// </summary>
    public static string[] runPartNumber(ListBox lstPartNumber)
    {
        var crossRefValues = new string[] { };

        var acDoc = Application.DocumentManager.MdiActiveDocument;
        var acActiveDocEd = acDoc.Editor;
        var partNumber = PartNumber.ToString();

        if (Common.valid.str(partNumber))
        {
            var autoEnterpriseCodes = psCommon.Methods.getActiveManufactureCode();
            var selectedEnterpriseCodeIndex = oemPnForm.indexActiveManuf;
            var totalActiveManufactures = Enumerable.Count(autoEnterpriseCodes);
            var enterpriseCode = selectedEnterpriseCodeIndex >= 0 ? autoEnterpriseCodes[selectedEnterpriseCodeIndex] : null;

            crossRefValues = XMLFileToCrossRef(crossRefValues);
            if (crossRefValues != null)
            {
                if (!crossRefValues[1].Contains("*"))
                    if (Common.valid.str(crossRefValues[0]) && Common.valid.str(crossRefValues[1]) && Common.valid.str(crossRefValues[4]))
                        searchingPartnumber(partNumber, acActiveDocEd, crossRefValues, lstPartNumber);
            }
        }

        return crossRefValues;
    }

    /// <summary>
    /// Ignores the incoming array and returns a new 18-slot array in cross-reference layout: 0
    /// enterprise code, 1 part number, 2 and 3 the 2D and 3D symbols, 4 catalog code, 5 options, 12
    /// quantity; every other slot is null.
    /// </summary>
    public static string[] XMLFileToCrossRef(string[] values)
    {
        values = new string[18];
        values[0] = EnterpriseCode.ToString();
        values[1] = PartNumber.ToString();
        values[2] = Symbol2D.ToString();
        values[3] = Symbol3D.ToString();
        values[4] = CatalogCode.ToString();
        values[5] = Options.ToString();
        values[12] = Quantity.ToString();
        return values;
    }

    /// <summary>
    /// Handler for catalog-reader data: the direct cast throws InvalidCastException for any other
    /// EventArgs type, so the null check guards only a null argument. It shows two messages and
    /// reads the part fields and the export XML text.
    /// </summary>
    public static void MfcInformationDataChanged(object sender, EventArgs args)
    {
        var manufacturerInformation = (EnterpriseManagerControl.v8.CatalogReaderControl.MfcInformationDataChangedEventArgs)args;
        if (manufacturerInformation != null)
        {
            var mfgInfo = manufacturerInformation.mfgInformation;

            MessageBox.Show("Processing the information. Generated XML is now available. Also by event. ");
            
            var manufacturerCode = mfgInfo.Code;
            var catalogCode = mfgInfo.CatalogInfo.Code;
            var partNumber = mfgInfo.PartInformation.Name;
            var description =
                mfgInfo.PartInformation.Description;
            var options =
                mfgInfo.PartInformation.PartOptions;
            MessageBox.Show("Data from this call is returned via an event trigger. See MfcInformationDataChanged in the sample code.");
            string xml = System.IO.File.ReadAllText(Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData) + @"\ProjectMatrix\CatalogReader\ManufacturerExport_AutoCAD.xml");
        }
    }

    /// <summary>
    /// Loads the catalog export from the user's roaming application-data folder into the static
    /// part fields, then starts the 2D and 3D symbol downloads. Options is reset first so a
    /// repeated call does not keep earlier options. When the file is missing only a warning is
    /// shown, and the fields keep their previous values.
    /// </summary>
    public static void ReadXmlFile()
    {
        Options = @"\,\";
        var xmlDoc = new XmlDocument();
        // folderPath ends up holding the full file path, not just the folder.
        folderPath = Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData);
        folderPath += @"\ProjectMatrix\CatalogReader\ManufacturerExport_AutoCAD.xml";
        var filePath = folderPath;

        if (File.Exists(filePath))
        {
            xmlDoc.Load(filePath);
            // Each of these nodes must be present: SelectSingleNode returns null for a missing
            // path, and reading InnerText from null throws NullReferenceException.
            EnterpriseCode =
                xmlDoc.SelectSingleNode("Manufacturer/Code").InnerText;
            CatalogCode =
                xmlDoc.SelectSingleNode("Manufacturer/Catalog/Code").InnerText;
            PartNumber =
                xmlDoc.SelectSingleNode("Manufacturer/Catalog/Part/Name").InnerText;
            PartDescription =
                xmlDoc.SelectSingleNode("Manufacturer/Catalog/Part/Description").InnerText;
            ManufactureID =
                xmlDoc.SelectSingleNode("Manufacturer/Id").InnerText;
            Symbol2D =
                xmlDoc.SelectSingleNode("Manufacturer/Catalog/Part/Drawing2D").InnerText;
            Symbol3D =
                xmlDoc.SelectSingleNode(
                    "Manufacturer/Catalog/Part/Drawing3D").InnerText;
            Quantity =
                xmlDoc.SelectSingleNode(
                    "Manufacturer/Catalog/Part/Quantity").InnerText;
            // A quantity of 0 becomes 1; Convert.ToInt32 throws FormatException when the text is
            // not a whole number.
            if (Convert.ToInt32(Quantity) == 0)
            {
                Quantity = "1";
            }
            // Each option adds the text of its last child node followed by a backslash. Example:
            // two options whose last children read A and B turn the prefix into \,\A\B\.
            if (xmlDoc.SelectSingleNode("Manufacturer/Catalog/Part/Option/Code") != null)
            {
                var optionList = xmlDoc.SelectNodes("Manufacturer/Catalog/Part/Option/Code");
                foreach (XmlNode option in optionList)
                {

                    Options += option.LastChild.InnerText + @"\";
                }
            }
            // BlockDownload runs on a fresh instance, whose temp starts false.
            var test = new Methods();
            test.BlockDownload();
        }
        else
        {
            MessageBox.Show("XML File not finded", "Warning");
        }
    }

    /// <summary>
    /// Requests the 2D symbol, then the 3D symbol, for ManufactureID; the two calls differ only in
    /// the symbol and the last argument.
    /// </summary>
    public void BlockDownload()
    {
        var dwnldBlock = new Configura.Lib.BlockDownloader();
        dwnldBlock.GetBlock(ManufactureID, Symbol2D, false,false);
        dwnldBlock.GetBlock(ManufactureID, Symbol3D, false,true);
    }

    /// <summary>
    /// Which file counts as 2D depends only on call order on this instance: while temp is false the
    /// file fills the 2D fields and temp flips to true, and the next call fills the 3D fields and
    /// flips it back. Calls arriving out of request order would swap the two.
    /// </summary>
    public void OpenBlockFinished(string dxf_file)
    {
        if (!temp)
        {
            dxf2dFileInfo = new FileInfo(dxf_file);
            Dxf2DFilePath = dxf_file;
            temp = true;
        }
        else
        {
            dxf3dFileInfo = new FileInfo(dxf_file);
            Dxf3DFilePath = dxf_file;
            temp = false;
        }
    }

    /// <summary>
    /// Writes the check box state to the current user's registry under regFolder as the string 1 or
    /// 0, named after the check box, creating the key when missing, and returns that state. The
    /// incoming valueToSave is overwritten, so only the check box decides; deleteRegistrySubKeys
    /// runs on that name before the value is set.
    /// </summary>
    public static bool saveDrawJambs(CheckBox chkbxDrawJambs, bool valueToSave, string regFolder)
    {
        if (chkbxDrawJambs.Checked)
            valueToSave = true;
        else
            valueToSave = false;

        var key = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(regFolder, true);
        if (key == null) key = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(regFolder);

        if (key != null)
        {
            deleteRegistrySubKeys(key, chkbxDrawJambs.Name);
            if (valueToSave)
                key.SetValue(chkbxDrawJambs.Name, 1.ToString());
            else
                key.SetValue(chkbxDrawJambs.Name, 0.ToString());
        }

        return valueToSave;
    }

    /// <summary>
    /// Saves the list loadLastFive reads back: the current text first when it parses above 0, then
    /// each box item that is neither a default nor already listed, so a default is saved only as
    /// the current value. Returns the current value, or 0 when it was not above 0. Example: text
    /// 48, items 48, 36, 30 and default 36 save 48, 30.
    /// </summary>
    public static double saveLastFive(ComboBox cntrl, double[] defaultValues, string regFolder)
    {
        double value;
        var listToReturn = new double[] { };
        var toReturn = aCommon.Methods.DistanceStringTo(cntrl.Text);
        double prev = 0;
        if (toReturn > 0)
        {
            prev = toReturn;
            listToReturn = (double[])ResizeArray(listToReturn, listToReturn.Length + 1);
            listToReturn[listToReturn.Length - 1] = toReturn;
        }

        for (var i = 0; i < cntrl.Items.Count; i++)
        {
            value = aCommon.Methods.DistanceStringTo(cntrl.Items[i].ToString());
            if (!defaultValues.Contains(value) && !listToReturn.Contains(value))
            {
                listToReturn = (double[])ResizeArray(listToReturn, listToReturn.Length + 1);
                listToReturn[listToReturn.Length - 1] = value;
            }
        }

        var saveList = new string[listToReturn.Length];
        for (var i = 0; i < listToReturn.Length; i++) saveList[i] = listToReturn[i].ToString();

        // The first entry is also passed on its own; nothing is written when the list is empty.
        if (saveList != null && Enumerable.Count(saveList) > 0)
            Common.Methods.saveLast05(regFolder, cntrl.Name, saveList[0], saveList);
        return prev;
    }

    /// <summary>
    /// Like saveLastFive, but the wallWidth label is stored as int.MaxValue, written out as
    /// 2147483647, which loadLastFiveWithWallWidth turns back into the label. Box items equal to
    /// the label are skipped. When the label is the current text, int.MaxValue is also the return
    /// value, which sets it apart from any measured width.
    /// </summary>
    public static double saveLastFiveWithWallWidth(ComboBox cntrl, double[] defaultValues, string regFolder)
    {
        double value;
        var listToReturn = new double[] { };
        var textValue = cntrl.Text;
        double toReturn;
        if (textValue != wallWidth)
            toReturn = aCommon.Methods.DistanceStringTo(textValue);
        else
            toReturn = int.MaxValue;

        double prev = 0;
        if (toReturn > 0)
        {
            prev = toReturn;
            listToReturn = (double[])ResizeArray(listToReturn, listToReturn.Length + 1);
            listToReturn[listToReturn.Length - 1] = toReturn;
        }

        for (var i = 0; i < cntrl.Items.Count; i++)
        {
            textValue = cntrl.Items[i].ToString();
            if (textValue != wallWidth)
            {
                value = aCommon.Methods.DistanceStringTo(textValue);
                if (!defaultValues.Contains(value) && !listToReturn.Contains(value))
                {
                    listToReturn = (double[])ResizeArray(listToReturn, listToReturn.Length + 1);
                    listToReturn[listToReturn.Length - 1] = value;
                }
            }
            else
            {
                value = int.MaxValue;
            }
        }

        var saveList = new string[listToReturn.Length];
        for (var i = 0; i < listToReturn.Length; i++) saveList[i] = listToReturn[i].ToString();

        if (saveList != null && Enumerable.Count(saveList) > 0)
            Common.Methods.saveLast05(regFolder, cntrl.Name, saveList[0], saveList);
        return prev;
    }

    /// <summary>
    /// Integer version: the current text goes through isValidInteger and box items through
    /// Convert.ToInt16, so non-numeric text or a value outside the Int16 range throws. Returns 0
    /// when the current value is not above 0.
    /// </summary>
    public static int saveLastFive(ComboBox cntrl, int[] defaultValues, string regFolder)
    {
        int value;
        var listToReturn = new int[] { };
        var toReturn = isValidInteger(cntrl.Text);
        var prev = 0;
        if (toReturn > 0)
        {
            prev = toReturn;
            listToReturn = (int[])ResizeArray(listToReturn, listToReturn.Length + 1);
            listToReturn[listToReturn.Length - 1] = toReturn;
        }

        for (var i = 0; i < cntrl.Items.Count; i++)
        {
            value = Convert.ToInt16(cntrl.Items[i].ToString());
            if (!defaultValues.Contains(value))
            {
                listToReturn = (int[])ResizeArray(listToReturn, listToReturn.Length + 1);
                listToReturn[listToReturn.Length - 1] = value;
            }
        }

        var saveList = new string[listToReturn.Length];
        for (var i = 0; i < listToReturn.Length; i++) saveList[i] = listToReturn[i].ToString();

        if (saveList != null && Enumerable.Count(saveList) > 0)
            Common.Methods.saveLast05(regFolder, cntrl.Name, saveList[0], saveList);
        return prev;
    }

    /// <summary>
    /// Saves the current height first, when above 0, then every box item above 0, defaults and
    /// repeats included, under Wall.regFolder and the cmbbxHeight name. A positive current height
    /// also becomes Wall.wallHeight. Unlike the saveLastFive overloads, the parsed value is
    /// returned even when it is 0 or negative.
    /// </summary>
    public static double saveWallHeights(string regFolder, ComboBox cmbbxHeight)
    {
        double value = 0;
        double toReturn = 0;
        var listToReturn = new double[] { };

        value = aCommon.Methods.DistanceStringTo(cmbbxHeight.Text);
        toReturn = value;
        if (value > 0)
        {
            Wall.wallHeight = value;
            listToReturn = (double[])ResizeArray(listToReturn, listToReturn.Length + 1);
            listToReturn[listToReturn.Length - 1] = value;
        }

        for (var i = 0; i < cmbbxHeight.Items.Count; i++)
        {
            value = aCommon.Methods.DistanceStringTo(cmbbxHeight.Items[i].ToString());
            if (value > 0)
            {
                listToReturn = (double[])ResizeArray(listToReturn, listToReturn.Length + 1);
                listToReturn[listToReturn.Length - 1] = value;
            }
        }

        var saveList = new string[listToReturn.Length];
        for (var i = 0; i < listToReturn.Length; i++) saveList[i] = listToReturn[i].ToString();

        if (saveList != null && Enumerable.Count(saveList) > 0)
            Common.Methods.saveLast05(Wall.regFolder, "cmbbxHeight", saveList[0], saveList);

        return toReturn;
    }

    /// <summary>
    /// Fills every rad property from its degree count through Degrees_Radians_Conversion; it has to
    /// run before the properties are read, since each starts at 0.
    /// </summary>
    public static void setAngles()
    {
        rad045 = Angles.Degrees_Radians_Conversion(45);
        rad135 = Angles.Degrees_Radians_Conversion(135);
        rad225 = Angles.Degrees_Radians_Conversion(225);
        rad315 = Angles.Degrees_Radians_Conversion(315);

        rad090 = Angles.Degrees_Radians_Conversion(90);
        rad180 = Angles.Degrees_Radians_Conversion(180);
        rad270 = Angles.Degrees_Radians_Conversion(270);

        rad010 = Angles.Degrees_Radians_Conversion(10);
        rad080 = Angles.Degrees_Radians_Conversion(80);
        rad100 = Angles.Degrees_Radians_Conversion(100);
        rad170 = Angles.Degrees_Radians_Conversion(170);
        rad190 = Angles.Degrees_Radians_Conversion(190);
        rad260 = Angles.Degrees_Radians_Conversion(260);
        rad280 = Angles.Degrees_Radians_Conversion(280);
        rad350 = Angles.Degrees_Radians_Conversion(350);
    }

    public static void setDrawJambs(string regFolder, CheckBox chkbxDrawJambs, ComboBox cmbbxJambWidth,
        ComboBox cmbbxJambDepth)
    {
        var key = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(regFolder);
        if (key != null)
            try
            {
                var setting = Convert.ToInt16(key.GetValue(chkbxDrawJambs.Name));
                if (setting == 0)
                {
                    chkbxDrawJambs.Checked = false;
                    cmbbxJambWidth.Enabled = false;
                    cmbbxJambDepth.Enabled = false;
                    return;
                }
            }
            catch
            {
            }

        chkbxDrawJambs.Checked = true;
        cmbbxJambWidth.Enabled = true;
        cmbbxJambDepth.Enabled = true;
    }

    /// <summary>
    /// Moves whichever endpoint is nearer to point onto it; on a tie the end point moves. Example:
    /// for a line from (0,0) to (10,0), point (3,0) is 3 from the start and 7 from the end, so the
    /// start becomes (3,0). The line must be open for write.
    /// </summary>
    public static void updateLinePoint(Point3d point, Line line)
    {
        if (point.DistanceTo(line.StartPoint) < point.DistanceTo(line.EndPoint))
            line.StartPoint = point;
        else
            line.EndPoint = point;
    }

    /// <summary>
    /// Trims or extends line to newPoint. When isBetween places newPoint between the endpoints,
    /// direction decides: if the XY-plane angle from pointToMeasureFrom to newPoint equals the
    /// angle to the start point, the start moves, otherwise the end. Example: line (0,0)-(10,0)
    /// measured from (5,0) with newPoint (2,0) has angle pi both ways, so the start becomes (2,0).
    /// The angles are compared exactly. Otherwise the nearer endpoint moves, a tie moving the end.
    /// </summary>
    public static void updateLinePoint(Point3d pointToMeasureFrom, Line line, Point3d newPoint)
    {
        if (newPoint.isBetween(line.StartPoint, line.EndPoint))
        {
            var plane = new Plane(new Point3d(0.0, 0.0, 0.0), Vector3d.ZAxis);
            if (pointToMeasureFrom.GetVectorTo(newPoint).AngleOnPlane((PlanarEntity)plane) ==
                pointToMeasureFrom.GetVectorTo(line.StartPoint).AngleOnPlane((PlanarEntity)plane))
                line.StartPoint = newPoint;
            else
                line.EndPoint = newPoint;
        }
        else if (newPoint.DistanceTo(line.StartPoint) < newPoint.DistanceTo(line.EndPoint))
        {
            line.StartPoint = newPoint;
        }
        else
        {
            line.EndPoint = newPoint;
        }
    }

    /// <summary>
    /// Accepts the wallWidth label as it is; any other text has its wall-width suffix removed by
    /// WallForm.removeWallWidthSuffix, is trimmed and must parse to a distance above 0. On failure
    /// an alert names the field: errorMessage height gives The height is not a valid value.
    /// </summary>
    public static bool validateValue(string v, string errorMessage)
    {
        if (v != wallWidth)
        {
            v = WallForm.removeWallWidthSuffix(v);
            v = v.Trim();
            if (v.Length > 0)
                if (aCommon.Methods.DistanceStringTo(v) > 0)
                    return true;
        }
        else
        {
            return true;
        }

        Application.ShowAlertDialog(string.Format("The {0} is not a valid value.", errorMessage));

        return false;
    }
}
