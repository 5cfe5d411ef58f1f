/*
 * Runs the NUMINC command: a dialog collects the label settings, then a loop places a series of
 * text labels, each optionally framed by a circle, polygon, rectangle or slot border, and advances
 * the enabled prefix, middle and suffix parts after each placement. QuickText builds the text and
 * border entities for one label inside its own transaction and hands them to GeometryJig. The jig
 * follows the cursor, fits the border around the text's extents on every frame and turns the label
 * a quarter turn on the Tab keyword. The settings object and the current rotation are static, so
 * QuickText, the sampler and the drawing code all read the same values, and the rotation carries
 * over from one label to the next. A picked point commits the label, Tab discards it and rebuilds
 * it with the same text, and any other result ends the loop.
 */
using System;
using System.Collections.Generic;

using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.EditorInput;
using Autodesk.AutoCAD.Geometry;
using Autodesk.AutoCAD.GraphicsInterface;

// This line is not mandatory, but improves loading performances
[assembly: Autodesk.AutoCAD.Runtime.CommandClass(typeof(prideRa.PsCopyRotate))]

namespace prideRa
{
    using Autodesk.AutoCAD.ApplicationServices;
    using Autodesk.AutoCAD.Runtime;
    using prideRa.Numinc;

    /// <summary>
    /// Holds the command and the shared state it needs; QuickText must run after the static
    /// settings are filled in.
    /// </summary>
    public class NumIncrement
    {
        /// <summary>
        /// Settings returned by the dialog. QuickText reads them for every label and passes the
        /// same object to each GeometryJig, so this must be set before QuickText runs.
        /// </summary>
        public static NumIncObj no;
        /// <summary>
        /// Text rotation in radians. QuickText zeroes it once per command, the jig sampler changes
        /// it on Tab, and WorldDraw applies it, so a rotation chosen for one label also applies to
        /// the labels placed after it.
        /// </summary>
        public static double reqAngle;

        /// <summary>
        /// Nothing is placed unless the dialog closes with OK.
        /// </summary>
        [CommandMethod("NUMINC")]
        public static void ShowNumInc()
        {
            NumInc NumIncForm = new NumInc();
            if (NumIncForm.ShowDialog() == System.Windows.Forms.DialogResult.OK)
            {
                // The form data is stored in the static field before QuickText starts, because
                // QuickText reads it from there rather than taking it as a parameter.
                no = NumIncForm.GetFormData();
                QuickText();
            }
        }

        public static void QuickText()
        {
            Document doc = Autodesk.AutoCAD.ApplicationServices.Application.DocumentManager.MdiActiveDocument;
            Database db = doc.Database;
            Editor ed = doc.Editor;
            // Each run of the command starts unrotated, whatever the previous run left.
            reqAngle = 0.0;

            // Starting at OK lets the loop make its first pass; after that, the status of the last
            // drag decides whether another pass runs.
            PromptStatus ps = PromptStatus.OK;
            // Stays true until the first label is committed, so a Tab on the first label reloads
            // the text from the settings instead of incrementing it.
            bool isFirstTry = true;
            string newText = "";
            string newMid = "";
            string newSuffix = "";

            // Each pass places one label. OK and Keyword (the Tab retry) keep the loop going; any
            // other drag status ends the command.
            while (ps == PromptStatus.Keyword || ps == PromptStatus.OK)
            {
                // One transaction per pass, so a pass that is not committed discards only its own
                // text and border.
                using (Transaction tr =
                    doc.TransactionManager.StartTransaction())
                {
                    // New entities go into whichever space is current, opened for write so they
                    // can be appended.
                    BlockTableRecord btr =
                        (BlockTableRecord)tr.GetObject(
                            db.CurrentSpaceId, OpenMode.ForWrite
                        );

                    if (isFirstTry == true) //Initializes new Text on first try
                    {
                        newText = no.Prefix;
                        newMid = no.Middle;
                        newSuffix = no.Suffix;
                    }
                    else if (ps == PromptStatus.OK) //increments new text on subsequent tries
                    {
                        // Only an OK result advances the text; after a Tab keyword neither branch
                        // runs, so the rebuilt label reuses the same strings. Each part is stepped
                        // independently by no.Increment, and a part whose flag is off keeps its
                        // first value.
                        if (no.PrefixIncrement == true)
                        {
                            newText = StandardFunctions.IncrementText(newText, no.Increment);
                        }
                        if (no.MiddleIncrement == true)
                        {
                            newMid = StandardFunctions.IncrementText(newMid, no.Increment);
                        }
                        if (no.SuffixIncrement == true)
                        {
                            newSuffix = StandardFunctions.IncrementText(newSuffix, no.Increment);
                        }
                    }

                    DBText dbText = new DBText();
                    // The three parts are joined with nothing between them; for example, prefix
                    // "P-", middle "1" and suffix "A" give "P-1A".
                    dbText.TextString = newText + newMid + newSuffix;
                    // The text normal follows the current UCS Z axis, so the label lies in the
                    // user's drawing plane.
                    dbText.Normal = ed.CurrentUserCoordinateSystem.CoordinateSystem3d.Zaxis;
                    // A null style name keeps the default text style; otherwise the name is looked
                    // up in the style table, so it has to name an existing style.
                    if (no.TextStyle != null)
                    {
                        TextStyleTable tst = tr.GetObject(doc.Database.TextStyleTableId, OpenMode.ForRead) as TextStyleTable;
                        dbText.TextStyleId = tst[no.TextStyle];
                    }
                    // Zero means no height was chosen, so the text keeps its default height.
                    if (no.TextHeight != 0.0)
                    {
                        dbText.Height = no.TextHeight;
                    }
                    // Same rule as the style: null keeps the current layer, and a name selects
                    // that layer from the layer table.
                    if (no.TextLayer != null)
                    {
                        LayerTable lt = tr.GetObject(db.LayerTableId, OpenMode.ForRead) as LayerTable;//Get layertable
                        dbText.LayerId = lt[no.TextLayer];
                    }

                    // The text goes into the database before the jig runs, because WorldDraw calls
                    // AdjustAlignment with dbText.Database, which is only set once the entity is
                    // database-resident. Whether the text stays depends on the commit below.
                    btr.AppendEntity(dbText);
                    tr.AddNewlyCreatedDBObject(dbText, true);

                    // Border pieces are stored in a fixed order that WorldDraw relies on when it
                    // reads them back by index: one circle; PolygonSides lines; four rectangle
                    // lines (lower, right, upper, left); or two lines followed by two arcs for a
                    // slot. They are appended now with default geometry, and the jig shapes them.
                    List<Entity> borderEntities = new List<Entity>();
                    // None leaves the list empty, and the jig then draws only the text.
                    BorderType reqBorder = BorderType.None;
                    if (no.BorderOption == BorderType.Circle)
                    {
                        reqBorder = BorderType.Circle;
                        Circle borderCircle = new Circle();
                        btr.AppendEntity(borderCircle);
                        tr.AddNewlyCreatedDBObject(borderCircle, true);
                        borderEntities.Add(borderCircle);
                    }
                    else if (no.BorderOption == BorderType.Polygon)
                    {
                        reqBorder = BorderType.Polygon;
                        int noOfLines = no.PolygonSides;
                        // One line per side; WorldDraw later uses line i as the edge from vertex i
                        // to vertex i+1.
                        for (int i = 0; i < no.PolygonSides; i++)
                        {
                            Line borderLine = new Line();
                            btr.AppendEntity(borderLine);
                            tr.AddNewlyCreatedDBObject(borderLine, true);
                            borderEntities.Add(borderLine);
                        }

                    }
                    else if (no.BorderOption == BorderType.Rectangle)
                    {
                        reqBorder = BorderType.Rectangle;
                        Line borderRectangle1 = new Line();
                        Line borderRectangle2 = new Line();
                        Line borderRectangle3 = new Line();
                        Line borderRectangle4 = new Line();
                        btr.AppendEntity(borderRectangle1);
                        tr.AddNewlyCreatedDBObject(borderRectangle1, true);
                        btr.AppendEntity(borderRectangle2);
                        tr.AddNewlyCreatedDBObject(borderRectangle2, true);
                        btr.AppendEntity(borderRectangle3);
                        tr.AddNewlyCreatedDBObject(borderRectangle3, true);
                        btr.AppendEntity(borderRectangle4);
                        tr.AddNewlyCreatedDBObject(borderRectangle4, true);
                        borderEntities.Add(borderRectangle1);
                        borderEntities.Add(borderRectangle2);
                        borderEntities.Add(borderRectangle3);
                        borderEntities.Add(borderRectangle4);
                    }
                    else if (no.BorderOption == BorderType.Slot)
                    { 
                        // Slot pieces are stored as upper line, lower line, left arc and right
                        // arc, matching the indexes WorldDraw reads.
                        reqBorder = BorderType.Slot;
                        Line borderSlot1 = new Line();
                        Line borderSlot2 = new Line();
                        Arc borderArc1 = new Arc();
                        Arc borderArc2 = new Arc();

                        //borderSlot1
                        btr.AppendEntity(borderSlot1);
                        tr.AddNewlyCreatedDBObject(borderSlot1, true);

                        //borderSlot2
                        btr.AppendEntity(borderSlot2);
                        tr.AddNewlyCreatedDBObject(borderSlot2, true);

                        //borderArc1
                        btr.AppendEntity(borderArc1);
                        tr.AddNewlyCreatedDBObject(borderArc1, true);

                        //borderArc2
                        btr.AppendEntity(borderArc2);
                        tr.AddNewlyCreatedDBObject(borderArc2, true);

                        borderEntities.Add(borderSlot1);
                        borderEntities.Add(borderSlot2);
                        borderEntities.Add(borderArc1);
                        borderEntities.Add(borderArc2);

                    }

                    foreach (Entity entity in borderEntities)
                    {
                        // A null border layer leaves each piece on the current layer; otherwise
                        // every piece goes to the named layer.
                        if (no.BorderLayer != null)
                        {
                            LayerTable lt = tr.GetObject(db.LayerTableId, OpenMode.ForRead) as LayerTable;//Get layertable
                            entity.LayerId = lt[no.BorderLayer];
                        }

                    }

                    // The jig receives the same entity instances that were appended, so the
                    // geometry it sets while dragging is what gets committed.
                    GeometryJig entityJig = new GeometryJig(no, reqBorder, borderEntities, dbText);
                    // Drag runs the jig's Sampler and WorldDraw until the user picks a point,
                    // enters the Tab keyword or leaves the prompt.
                    ps = ed.Drag(entityJig).Status;

                    // Only a picked point is committed. A Tab keyword result restarts the same
                    // label with the new rotation. Any other status skips Commit, so disposing
                    // the transaction undoes the text and border entities appended for this try.
                    if (ps == PromptStatus.OK)
                    {
                        tr.Commit();
                        // From now on, passes increment the text instead of reloading it.
                        if (isFirstTry == true)
                        {
                            isFirstTry = false;
                        }
                    }
                }
            }
            return;
        }

        /// <summary>
        /// Drag-time preview for one label: Sampler turns cursor input into a position or a
        /// rotation change, and WorldDraw places the text there and fits the chosen border around
        /// the text's current extents.
        /// </summary>
        private class GeometryJig : DrawJig
        {
            /// <summary>
            /// Last accepted cursor point; it stays at the origin until the first sample arrives.
            /// </summary>
            private Point3d currentPosition;
            private DBText dbText;
            private BorderType reqBorder;
            private List<Entity> borderEntities;
            private NumIncObj no;

            /// <summary>
            /// Stores the references created by QuickText; the border list must follow the index
            /// order set there for the given border type.
            /// </summary>
            public GeometryJig(NumIncObj inputs, BorderType borderType, List<Entity> entities, DBText textObj)
            {
                dbText = textObj;
                reqBorder = borderType;
                borderEntities = entities;
                no = inputs;
                return;
            }

            /// <summary>
            /// Called repeatedly by the drag. Returning OK asks for a redraw, NoChange skips one,
            /// and Cancel stops the drag.
            /// </summary>
            protected override SamplerStatus Sampler(JigPrompts prompts)
            {
                var options = new JigPromptPointOptions("\nSpecify insertion point: ");
                // Ortho mode constrains the point, an empty response is accepted rather than
                // rejected, and 3D points are allowed; an empty response reaches the final Cancel
                // return below.
                options.UserInputControls = UserInputControls.GovernedByOrthoMode | UserInputControls.NullResponseAccepted | UserInputControls.NoNegativeResponseAccepted | UserInputControls.Accept3dCoordinates;
                // Tab is the only keyword offered, so a Keyword status here means the user asked
                // to rotate.
                options.SetMessageAndKeywords("\nSpecify position of text or [Tab]", "Tab");

                PromptPointResult v = prompts.AcquirePoint(options);
                if (v.Status == PromptStatus.Keyword)
                {
                    if (v.StringResult == "Tab")
                    {
                        // Each Tab turns the text a quarter turn clockwise. The loop adds full
                        // turns until the value is at least 2π, so it then sits between 2π and 4π.
                        // Starting from 0, one Tab gives -π/2, then 3π/2, then 7π/2, which draws
                        // as 270°; the next Tab gives 3π, which draws as 180°.
                        reqAngle = reqAngle - (Math.PI / 2);
                        while (reqAngle < 2 * Math.PI)
                        {
                            reqAngle = reqAngle + (2 * Math.PI);
                        }
                    }
                    // The sampler still reports OK for the keyword; QuickText reacts to the drag's
                    // Keyword status by rebuilding the label at the new angle.
                    return SamplerStatus.OK;
                }
                else if (v.Status == PromptStatus.OK)
                {
                    // Moves smaller than the global point tolerance are ignored, so the preview is
                    // not redrawn for the same point.
                    if (currentPosition.DistanceTo(v.Value) < Tolerance.Global.EqualPoint)
                        return SamplerStatus.NoChange;
                    currentPosition = v.Value;
                    return SamplerStatus.OK;
                }
                // Any other status, including an empty response or a cancel, stops the drag
                // without OK or Keyword, which ends QuickText's loop.
                return SamplerStatus.Cancel;
            }

            /// <summary>
            /// Redraws the label on each frame: it moves and rotates the text, then recomputes the
            /// chosen border from the text's extents. The border points are built in world X and Y
            /// with Z set to 0. The borders do not turn with the text; they are fitted to its
            /// extents, which grow when the text is rotated off the axes.
            /// </summary>
            protected override bool WorldDraw(WorldDraw draw)
            {
                // Width and height are read from the bounds before this frame moves or rotates the
                // text, so they reflect the previous frame. The larger of the two sets the base
                // size for the circle and the polygon.
                double dbTextWidth = Math.Abs(dbText.Bounds.Value.MaxPoint.X - dbText.Bounds.Value.MinPoint.X);
                double dbTextHeight = Math.Abs(dbText.Bounds.Value.MaxPoint.Y - dbText.Bounds.Value.MinPoint.Y);
                double meanDiameter = Math.Max(dbTextWidth, dbTextHeight);
                WorldGeometry geo = draw.Geometry;
                if (geo != null)
                {
                    dbText.Position = currentPosition; // Sets text position (this overrides alignment/justification)
                    // "Left" is treated as the default justification. Any other name is converted
                    // by GetJustfication, and the alignment point moves with the position.
                    if (no.TextAlignment != "Left") //if the justificaiton is it's default, don't mess with it
                    {
                        dbText.Justify = StandardFunctions.GetJustfication(no.TextAlignment);
                        dbText.AlignmentPoint = currentPosition; //Sets alignment point
                    }
                    // Recomputes the text placement from its justification and alignment point
                    // before the extents are read below.
                    dbText.AdjustAlignment(dbText.Database); //Used to re-adjust text after changing text justification and alignment point
                    // The angle set by Sampler is applied on every frame, so a Tab shows on the
                    // next redraw.
                    dbText.Rotation = reqAngle;
                    // The center comes from the extents after this frame's position and rotation.
                    Point3d textCenter = StandardFunctions.GetEntityCenter(dbText.GeometricExtents);
                    geo.Draw(dbText);

                    if (reqBorder == BorderType.Circle)
                    {
                        Circle circle = borderEntities[0] as Circle;
                        circle.Center = textCenter;
                        // With an offset, the diameter is scaled by BorderOffset as a factor: text
                        // 10 units wide with an offset of 1.5 gives a 15-unit circle.
                        if (no.IsBorderOffsetRequired == true)
                        {
                            meanDiameter = (no.BorderOffset * meanDiameter);
                        }
                        // A fixed width replaces the diameter outright and, because it is applied
                        // last, wins when both options are set. With neither option, the circle
                        // simply spans the larger text dimension.
                        if (no.IsBorderOfFixedWidth == true)
                        {
                            meanDiameter = no.BorderFixedWidth;
                        }
                        circle.Diameter = meanDiameter;
                        geo.Draw(circle);
                    }
                    if (reqBorder == BorderType.Rectangle)
                    {
                        Extents3d textExtents = dbText.GeometricExtents;

                        //Offset Values
                        double p1X = textExtents.MinPoint.X - ((dbText.Height * no.BorderOffset) / 2);
                        // Offset rectangle: each side moves out by half of text height times
                        // BorderOffset; a height of 2.5 and an offset of 1 give a margin of 1.25
                        // units all round.
                        double p1Y = textExtents.MinPoint.Y - ((dbText.Height * no.BorderOffset) / 2);
                        double p2X = textExtents.MaxPoint.X + ((dbText.Height * no.BorderOffset) / 2);
                        double p2Y = textExtents.MaxPoint.Y + ((dbText.Height * no.BorderOffset) / 2);

                        //Fixed Values
                        double p3X = textExtents.MinPoint.X - (no.BorderFixedWidth / 2);
                        // Fixed rectangle: half of BorderFixedWidth is added at the left and
                        // right, and half of BorderFixedHeight above and below, so text 10 units
                        // wide with a fixed width of 4 gives a 14-unit rectangle.
                        double p3Y = textExtents.MinPoint.Y - (no.BorderFixedHeight / 2);
                        double p4X = textExtents.MaxPoint.X + (no.BorderFixedWidth / 2);
                        double p4Y = textExtents.MaxPoint.Y + (no.BorderFixedHeight / 2);

                        // The four lines are chained counterclockwise, each ending where the next
                        // begins.
                        Line borderRectangle1 = borderEntities[0] as Line; //lower border
                        Line borderRectangle2 = borderEntities[1] as Line; //right border
                        Line borderRectangle3 = borderEntities[2] as Line; //upper border
                        Line borderRectangle4 = borderEntities[3] as Line; //left border
                        // Both blocks can run in the same frame; the fixed block runs second, so
                        // its points are the ones the lines keep. With neither flag set, the lines
                        // are not drawn in the preview.
                        if (no.IsBorderOffsetRequired == true)
                        {
                            borderRectangle1.StartPoint = new Point3d(p1X, p1Y, 0);
                            borderRectangle1.EndPoint = new Point3d(p2X, p1Y, 0);

                            borderRectangle2.StartPoint = new Point3d(p2X, p1Y, 0);
                            borderRectangle2.EndPoint = new Point3d(p2X, p2Y, 0);

                            borderRectangle3.StartPoint = new Point3d(p2X, p2Y, 0);
                            borderRectangle3.EndPoint = new Point3d(p1X, p2Y, 0);

                            borderRectangle4.StartPoint = new Point3d(p1X, p2Y, 0);
                            borderRectangle4.EndPoint = new Point3d(p1X, p1Y, 0);

                            geo.Draw(borderRectangle1);
                            geo.Draw(borderRectangle2);
                            geo.Draw(borderRectangle3);
                            geo.Draw(borderRectangle4);
                        }
                        if (no.IsBorderOfFixedWidth == true)
                        {
                            borderRectangle1.StartPoint = new Point3d(p3X, p3Y, 0);
                            borderRectangle1.EndPoint = new Point3d(p4X, p3Y, 0);

                            borderRectangle2.StartPoint = new Point3d(p4X, p3Y, 0);
                            borderRectangle2.EndPoint = new Point3d(p4X, p4Y, 0);

                            borderRectangle3.StartPoint = new Point3d(p4X, p4Y, 0);
                            borderRectangle3.EndPoint = new Point3d(p3X, p4Y, 0);

                            borderRectangle4.StartPoint = new Point3d(p3X, p4Y, 0);
                            borderRectangle4.EndPoint = new Point3d(p3X, p3Y, 0);

                            geo.Draw(borderRectangle1);
                            geo.Draw(borderRectangle2);
                            geo.Draw(borderRectangle3);
                            geo.Draw(borderRectangle4);
                        }

                    }
                    if (reqBorder == BorderType.Polygon)
                    {
                        // The polygon is centred on the midpoint of the text extents, in the XY
                        // plane.
                        Point2d center = new Point2d((((dbText.GeometricExtents.MinPoint.X) + (dbText.GeometricExtents.MaxPoint.X)) / 2), (((dbText.GeometricExtents.MinPoint.Y) + (dbText.GeometricExtents.MaxPoint.Y)) / 2));
                        // Angle between neighbouring vertices; a hexagon gets π/3, or 60°.
                        double polyAngle = (2 * (Math.PI)) / no.PolygonSides;
                        List<Point3d> polyPoints = new List<Point3d>();
                        if (no.IsBorderOffsetRequired == true)
                        {
                            // The diameter here is that of the circle through the vertices. The
                            // offset factor scales it and 0.5 is added, so a 10-unit base with an
                            // offset of 1.2 gives 12.5, which is a vertex radius of 6.25.
                            meanDiameter = (no.BorderOffset * meanDiameter) + 0.5;
                        }
                        if (no.IsBorderOfFixedWidth == true)
                        {
                            // A fixed width also gets the extra 0.5 and, because it is applied
                            // last, overrides the offset.
                            meanDiameter = no.BorderFixedWidth + 0.5;
                        }
                        // Vertices run counterclockwise from angle 0, so the first lies directly
                        // to the right of the centre; for the hexagon above it is at (cx + 6.25,
                        // cy).
                        for (int i = 0; i < no.PolygonSides; i++)
                        {
                            //calculate vertex of polygon
                            double x1 = center.X + (meanDiameter / 2) * Math.Cos(i * polyAngle);
                            double y1 = center.Y + (meanDiameter / 2) * Math.Sin(i * polyAngle);
                            Point3d polyPoint = new Point3d(x1, y1, 0);
                            polyPoints.Add(polyPoint);
                        }

                        // Line i joins vertex i to vertex i+1, and the last line closes back to
                        // vertex 0. This needs exactly PolygonSides lines in borderEntities, as
                        // QuickText created.
                        for (int ptCount = 0; ptCount <= polyPoints.Count - 1; ptCount++)
                        {
                            if (ptCount != polyPoints.Count - 1)
                            {
                                Line polyLine = borderEntities[ptCount] as Line;
                                polyLine.StartPoint = polyPoints[ptCount];
                                polyLine.EndPoint = polyPoints[ptCount + 1];
                                geo.Draw(polyLine);
                            }
                            else
                            {
                                Line polyLine = borderEntities[ptCount] as Line;
                                polyLine.StartPoint = polyPoints[ptCount];
                                polyLine.EndPoint = polyPoints[0];
                                geo.Draw(polyLine);
                            }
                        }
                    }

                    if (reqBorder == BorderType.Slot)
                    {
                        // Slot with offset: the margin is half of text height times BorderOffset,
                        // the same as for the rectangle.
                        if (no.IsBorderOffsetRequired == true)
                        {
                            Line borderSlot1 = borderEntities[0] as Line; //upper border
                            Line borderSlot2 = borderEntities[1] as Line; //lower border
                            Arc borderArc1 = borderEntities[2] as Arc; //left arc
                            Arc borderArc2 = borderEntities[3] as Arc; //right arc

                            /*
                             * Orientation of slot as below
                             * 
                             *   ------------------
                             *  (                  )
                             *   ------------------
                             */

                            //Start generating boundary values
                            borderSlot1.StartPoint = new Point3d(dbText.GeometricExtents.MinPoint.X - ((dbText.Height * no.BorderOffset) / 2),
                                dbText.GeometricExtents.MaxPoint.Y + ((dbText.Height * no.BorderOffset) / 2), 0);

                            borderSlot1.EndPoint = new Point3d(dbText.GeometricExtents.MaxPoint.X + ((dbText.Height * no.BorderOffset) / 2),
                                dbText.GeometricExtents.MaxPoint.Y + ((dbText.Height * no.BorderOffset) / 2), 0);

                            borderSlot2.StartPoint = new Point3d(dbText.GeometricExtents.MaxPoint.X + ((dbText.Height * no.BorderOffset) / 2),
                                dbText.GeometricExtents.MinPoint.Y - ((dbText.Height * no.BorderOffset) / 2), 0);

                            borderSlot2.EndPoint = new Point3d(dbText.GeometricExtents.MinPoint.X - ((dbText.Height * no.BorderOffset) / 2),
                                dbText.GeometricExtents.MinPoint.Y - ((dbText.Height * no.BorderOffset) / 2), 0);

                            // Each arc centre sits at the ends of the lines, halfway up the text
                            // extents.
                            borderArc1.Center = new Point3d(dbText.GeometricExtents.MinPoint.X - ((dbText.Height * no.BorderOffset) / 2),
                                (dbText.GeometricExtents.MaxPoint.Y + dbText.GeometricExtents.MinPoint.Y) / 2, 0);
                            // The radius is half the extents height plus the margin, so the arc
                            // ends land on the line ends. With extents from y 0 to 2.5, a height
                            // of 2.5 and an offset of 1, the margin is 1.25 and the radius 2.5, so
                            // the arc spans y -1.25 to 3.75, matching both lines.
                            borderArc1.Radius = (dbText.GeometricExtents.MaxPoint.Y + (dbText.Height * no.BorderOffset) - dbText.GeometricExtents.MinPoint.Y) / 2;
                            // Arcs sweep counterclockwise, so π/2 to 3π/2 is the left half-circle.
                            borderArc1.StartAngle = Math.PI / 2;
                            borderArc1.EndAngle = 3 * (Math.PI / 2);

                            borderArc2.Center = new Point3d(dbText.GeometricExtents.MaxPoint.X + ((dbText.Height * no.BorderOffset) / 2),
                                (dbText.GeometricExtents.MaxPoint.Y + dbText.GeometricExtents.MinPoint.Y) / 2, 0);
                            borderArc2.Radius = (dbText.GeometricExtents.MaxPoint.Y + (dbText.Height * no.BorderOffset) - dbText.GeometricExtents.MinPoint.Y) / 2;
                            // Going counterclockwise from 3π/2 through 0 to π/2 gives the right
                            // half-circle.
                            borderArc2.StartAngle = 3 * (Math.PI / 2);
                            borderArc2.EndAngle = Math.PI / 2;
                            //End transformation

                            geo.Draw(borderSlot1);
                            geo.Draw(borderSlot2);
                            geo.Draw(borderArc1);
                            geo.Draw(borderArc2);
                        }
                        // Fixed slot: as with the rectangle, half of BorderFixedWidth extends the
                        // lines at each end, and half of BorderFixedHeight is added above and
                        // below. This block runs after the offset block, so its geometry is kept
                        // when both are set.
                        if (no.IsBorderOfFixedWidth == true)
                        {
                            Line borderSlot1 = borderEntities[0] as Line; //upper border
                            Line borderSlot2 = borderEntities[1] as Line; //lower border
                            Arc borderArc1 = borderEntities[2] as Arc; //left arc
                            Arc borderArc2 = borderEntities[3] as Arc; //right arc

                            /*
                             * Orientation of slot as below
                             * 
                             *   ------------------
                             *  (                  )
                             *   ------------------
                             */

                            //Start generating boundary values
                            borderSlot1.StartPoint = new Point3d(dbText.GeometricExtents.MinPoint.X - (no.BorderFixedWidth / 2),
                                dbText.GeometricExtents.MaxPoint.Y + (no.BorderFixedHeight / 2), 0);

                            borderSlot1.EndPoint = new Point3d(dbText.GeometricExtents.MaxPoint.X + (no.BorderFixedWidth / 2),
                                dbText.GeometricExtents.MaxPoint.Y + (no.BorderFixedHeight / 2), 0);

                            borderSlot2.StartPoint = new Point3d(dbText.GeometricExtents.MaxPoint.X + (no.BorderFixedWidth / 2),
                                dbText.GeometricExtents.MinPoint.Y - (no.BorderFixedHeight / 2), 0);

                            borderSlot2.EndPoint = new Point3d(dbText.GeometricExtents.MinPoint.X - (no.BorderFixedWidth / 2),
                                dbText.GeometricExtents.MinPoint.Y - (no.BorderFixedHeight / 2), 0);

                            borderArc1.Center = new Point3d(dbText.GeometricExtents.MinPoint.X - (no.BorderFixedWidth / 2),
                                (dbText.GeometricExtents.MaxPoint.Y + dbText.GeometricExtents.MinPoint.Y) / 2, 0);
                            // The same radius rule, with BorderFixedHeight as the total extra
                            // height, so the caps still meet the lines. The caps bulge out by this
                            // radius beyond the line ends, regardless of BorderFixedWidth.
                            borderArc1.Radius = (dbText.GeometricExtents.MaxPoint.Y + no.BorderFixedHeight - dbText.GeometricExtents.MinPoint.Y) / 2;
                            borderArc1.StartAngle = Math.PI / 2;
                            borderArc1.EndAngle = 3 * (Math.PI / 2);

                            borderArc2.Center = new Point3d(dbText.GeometricExtents.MaxPoint.X + (no.BorderFixedWidth / 2),
                                (dbText.GeometricExtents.MaxPoint.Y + dbText.GeometricExtents.MinPoint.Y) / 2, 0);
                            borderArc2.Radius = (dbText.GeometricExtents.MaxPoint.Y + no.BorderFixedHeight - dbText.GeometricExtents.MinPoint.Y) / 2;
                            borderArc2.StartAngle = 3 * (Math.PI / 2);
                            borderArc2.EndAngle = Math.PI / 2;
                            //End transformation

                            geo.Draw(borderSlot1);
                            geo.Draw(borderSlot2);
                            geo.Draw(borderArc1);
                            geo.Draw(borderArc2);
                        }
                    }


                }
                // Returning true reports that this frame's drawing is complete and no per-viewport
                // pass is needed.
                return true;
            }
        }

    }
}
