using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.Geometry;

using aCommon;

namespace dordeLin
{
    public class WindowClass
    {
        /// <summary>
        /// The settings below are static and shared by every instance, so building a new window
        /// overwrites the values of the last one.
        /// </summary>
        public static Entity[] entities2D;

        public static Point3dCollection cornerPoints { get; set; }
        public static Point3d startPoint { get; set; }
        private static double wallHeight { get; set; }
        private static double headerHeight { get; set; }
        private static double windowHeight { get; set; }
        private static double openingWidth { get; set; }
        private static int panes { get; set; }
        private static bool jambsOnOff { get; set; }
        private static double jambWidth { get; set; }
        private static double jambDepth { get; set; }
        private static LayerTableRecord windowLayer { get; set; }
        private static LayerTableRecord windowJambLayer { get; set; }
        private static LayerTableRecord windowGlassLayer { get; set; }
        private static LayerTableRecord windowSillLayer { get; set; }
        private static LayerTableRecord wallLayer { get; set; }
        public static string blockName2d { get; set; } // Block in which the window is constructed in 2D
        private static double wallWidth { get; set; }
        public enum InsideWallJustification
        {
            Inset,
            Center,
            Offset
        }
        public static InsideWallJustification wallJustification { get; set; }
        public static string xDataWindowLine = "WindowLine";
        public static string xDataWindowJamb = "WindowJamb";
        public static string xDataWindowGlass = "WindowGlass";
        public static string xDataWindowSill = "WindowSill";

        // No arguments, just use the global variables as is
        private void setDefaults()
        {
            startPoint = Point3d.Origin;
            wallHeight = 96.0;
            headerHeight = wallHeight;
            windowHeight = 48;
            openingWidth = 60;
            panes = 3;
            jambsOnOff = true;
            jambWidth = 4;
            // Also decides whether sill lines are drawn, since they are skipped when the jamb is
            // as deep as the wall.
            jambDepth = 6; // May not be used if the wall is thinner than the window.
            wallJustification = InsideWallJustification.Center;
            wallWidth = 12;
            // A window made before any layers were handed in is drawn on the current layer, the
            // layer psDrawWindow also falls back to.
            LayerTableRecord currentLayer = layerTools.Methods.getLayer(SysVarsGet.getCLayer());
            windowLayer = windowLayer ?? currentLayer;
            windowJambLayer = windowJambLayer ?? currentLayer;
            windowGlassLayer = windowGlassLayer ?? currentLayer;
            windowSillLayer = windowSillLayer ?? currentLayer;
            wallLayer = wallLayer ?? currentLayer;
            // The angle constants used by Polar calls in makeWindow2d are set here, so setDefaults
            // must run before any window geometry is built.
            Methods.setAngles(); // Sets the angles we'll need for geometry calcs.
        }

        // Window with jambs and its own layers
        public WindowClass(double _wallHeight, double _headerHeight, double _windowHeight, double _openingWidth, int _panes, bool _jambsOnOff, double _jambWidth, double _jambDepth, LayerTableRecord _windowLayer, LayerTableRecord _windowJambLayer, LayerTableRecord _windowGlassLayer, LayerTableRecord _windowSillLayer, LayerTableRecord _wallLayer)
        {
            // Defaults run first so any setting this constructor does not assign, such as
            // wallWidth and the justification, has a defined value.
            setDefaults();

            wallHeight = _wallHeight;
            headerHeight = _headerHeight;
            windowHeight = _windowHeight;
            openingWidth = _openingWidth;
            panes = _panes;
            jambsOnOff = _jambsOnOff;
            jambWidth = _jambWidth;
            jambDepth = _jambDepth;
            windowLayer = _windowLayer;
            windowJambLayer = _windowJambLayer;
            windowGlassLayer = _windowGlassLayer;
            windowSillLayer = _windowSillLayer;
            wallLayer = _wallLayer;

            makeWindow();
        }

        // Same as above, but with a custom wallWidth
        public WindowClass(double _wallHeight, double _wallWidth, double _headerHeight, double _windowHeight, double _openingWidth, int _panes, bool _jambsOnOff, double _jambWidth, double _jambDepth, LayerTableRecord _windowLayer, LayerTableRecord _windowJambLayer, LayerTableRecord _windowGlassLayer, LayerTableRecord _windowSillLayer, LayerTableRecord _wallLayer)
        {
            setDefaults();

            wallHeight = _wallHeight;
            wallWidth = _wallWidth;
            headerHeight = _headerHeight;
            windowHeight = _windowHeight;
            openingWidth = _openingWidth;
            panes = _panes;
            jambsOnOff = _jambsOnOff;
            jambWidth = _jambWidth;
            jambDepth = _jambDepth;
            windowLayer = _windowLayer;
            windowJambLayer = _windowJambLayer;
            windowGlassLayer = _windowGlassLayer;
            windowSillLayer = _windowSillLayer;
            wallLayer = _wallLayer;

            makeWindow();
        }

        // No jambs, with a custom wallHeight, Header Height, Window Height, and Opening Width
        public WindowClass(double _wallHeight, double _headerHeight, double _windowHeight, double _openingWidth)
        {
            setDefaults();

            wallHeight = _wallHeight;
            headerHeight = _headerHeight;
            windowHeight = _windowHeight;
            openingWidth = _openingWidth;
            // This overload assigns no layers, so the layer records keep whatever a previous
            // window set (the current layer for the first window); with jambs off only the glass,
            // sill and wall layers are read.
            panes = 1;
            jambsOnOff = false;
            jambWidth = 0;
            jambDepth = 0;

            makeWindow();
        }

        // No additional arguments used
        public WindowClass()
        {
            setDefaults();

            makeWindow();
        }

        // Creates a window based on the properties loaded into it and names the block defintion based on the time stamp of when it gets made.
        public void makeWindow()
        {
            // The block name is built from the software name and a formatted timestamp so each
            // window gets its own block definition; two windows made within the same timestamp
            // resolution would produce the same name.
            blockName2d = string.Format("{0}.{1}", Commands.psDrawWindowsSoftwareName, Common.Methods.dateTimeFormatted());

            makeWindow2d();
        }

        // Used by commands.cs to return the blockName for the original window.
        public string getBlockName2d()
        {
            return blockName2d;
        }

        // Constructs the 2D window block definition
        public static void makeWindow2d()
        {
            // Get the current document and database
            var acDoc = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument;
            var acCurDb = acDoc.Database;

            // Start a transaction
            using (var acTrans = acCurDb.TransactionManager.StartTransaction())
            {
                // Open the Block table for write
                var acBlkTbl = acTrans.GetObject(acCurDb.BlockTableId, OpenMode.ForWrite) as BlockTable;

                // Create our new block table record...
                var acBlkTblRec = new BlockTableRecord();

                // Set the name of the block
                acBlkTblRec.Name = blockName2d;

                // Set the insertion point for the block
                acBlkTblRec.Origin = new Point3d(0, 0, 0);

                // Add the new block to the block table
                acBlkTbl.Add(acBlkTblRec);
                acTrans.AddNewlyCreatedDBObject(acBlkTblRec, true);

                Line west, east;
                if (jambsOnOff == true)
                {
                    JambClass leftJamb2d = new JambClass(jambOneStartPoint(), jambWidth, jambDepth, windowJambLayer);
                    if (leftJamb2d.jamb2d != null)
                    {
                        addEntityToBlockDefinition(acTrans, acBlkTblRec, leftJamb2d.jamb2d);
                        applyWindowXData(xDataWindowJamb, leftJamb2d.jamb2d.ObjectId);
                    }

                    JambClass rightJamb2d = new JambClass(jambTwoStartPoint(), jambWidth, jambDepth, windowJambLayer);
                    if (rightJamb2d.jamb2d != null)
                    {
                        addEntityToBlockDefinition(acTrans, acBlkTblRec, rightJamb2d.jamb2d);
                        applyWindowXData(xDataWindowJamb, rightJamb2d.jamb2d.ObjectId);
                    }

                    // Window frame lines
                    Line leftToRight = new Line(leftJamb2d.rightBotPoint, rightJamb2d.leftBotPoint);
                    if (leftToRight != null)
                    {
                        leftToRight.Layer = windowLayer.Name;
                        addEntityToBlockDefinition(acTrans, acBlkTblRec, leftToRight);
                        applyWindowXData(xDataWindowLine, leftToRight.ObjectId);
                    }

                    Line leftToRightOffset = new Line(leftJamb2d.rightTopPoint, rightJamb2d.leftTopPoint);
                    if (leftToRightOffset != null)
                    {
                        leftToRightOffset.Layer = windowLayer.Name;
                        addEntityToBlockDefinition(acTrans, acBlkTblRec, leftToRightOffset);
                        applyWindowXData(xDataWindowLine, leftToRightOffset.ObjectId);
                    }

                    // Adds a center line on the Glass layer & does not make new jambs
                    if (panes == 0 || panes == 1)
                    {
                        Line glass = new Line(leftJamb2d.rightMidPoint, rightJamb2d.leftMidPoint);
                        if (glass != null)
                        {
                            glass.Layer = windowGlassLayer.Name;
                            addEntityToBlockDefinition(acTrans, acBlkTblRec, glass);
                            applyWindowXData(xDataWindowGlass, glass.ObjectId);
                        }
                    }
                    // Makes multiple panes with jambs in between them.
                    else
                    {
                        var paneLength = getPaneLength(openingWidth, jambWidth, panes);
                        var topPoint1 = leftJamb2d.rightMidPoint;
                        var topPoint2 = topPoint1.Polar(0, paneLength); // Away from 1 to the right
                        for (int i = 0; i < panes; i++)
                        {
                            Line glasses = new Line(topPoint1, topPoint2);
                            if(glasses != null )
                            {
                                glasses.Layer = windowGlassLayer.Name;
                                addEntityToBlockDefinition(acTrans, acBlkTblRec, glasses);
                                applyWindowXData(xDataWindowGlass, glasses.ObjectId);
                            }
                            // Note: Does not create a jamb after the last pane, giving us the opening width that the user wants.
                            if (i+1 < panes)
                            {
                                // The mullion jamb is placed at the pane's end point pushed down
                                // half a jamb depth, so it is centred on the glass line the same
                                // way the outer jambs are centred in the wall.
                                JambClass jamb2d = new JambClass(topPoint2.Polar(Methods.rad270, jambDepth / 2), jambWidth, jambDepth, windowJambLayer);
                                if (jamb2d.jamb2d != null)
                                {
                                    addEntityToBlockDefinition(acTrans, acBlkTblRec, jamb2d.jamb2d);
                                    applyWindowXData(xDataWindowJamb, jamb2d.jamb2d.ObjectId);
                                }
                            }
                            // Each step moves both glass endpoints past one pane and one mullion
                            // jamb, so pane i starts at the left jamb's inner face plus i *
                            // (paneLength + jambWidth).
                            topPoint1 = topPoint1.Polar(0, jambWidth + paneLength);
                            topPoint2 = topPoint2.Polar(0, jambWidth + paneLength);
                        }
                    }
                }
                // No jambs so we just use the openingWidth to the wallWidth
                else
                {
                    // With no jambs, the single glass line runs the full opening width along the
                    // middle of the wall, half the wall width above startPoint.
                    Point3d JLP = startPoint.Polar(Methods.rad090, wallWidth / 2);
                    Line jL = new Line( JLP, JLP.Polar(0, openingWidth) );

                    if (jL != null)
                    {
                        jL.Layer = windowGlassLayer.Name;
                        addEntityToBlockDefinition(acTrans, acBlkTblRec, jL);
                        applyWindowXData(xDataWindowGlass, jL.ObjectId);
                    }
                }

                // Sill
                // Top
                if (!jambsOnOff || jambDepth < wallWidth)
                {
                    Line sill01 = new Line(sill01StartPoint(), sill01EndPoint());
                    if (sill01 != null)
                    {
                        sill01.Layer = windowSillLayer.Name;

                        addEntityToBlockDefinition(acTrans, acBlkTblRec, sill01);
                        applyWindowXData(xDataWindowSill, sill01.ObjectId);
                    }

                    // Bottom
                    Line sill02 = new Line(sill02StartPoint(), sill02EndPoint());
                    if(sill02 != null)
                    {
                        sill02.Layer = windowSillLayer.Name;

                        addEntityToBlockDefinition(acTrans, acBlkTblRec, sill02);
                        applyWindowXData(xDataWindowSill, sill02.ObjectId);
                    }
                }

                // Wall opening edges on both ends of the window, each linked to the other.
                east = new Line(sill01StartPoint(), sill02StartPoint());
                west = new Line(sill01EndPoint(), sill02EndPoint());
                // Both edges are tagged through their ObjectId, which is only valid after they are
                // appended, so each is added to the block before its xdata is written.
                if (east != null && west != null)
                {
                    east.Layer = wallLayer.Name;
                    addEntityToBlockDefinition(acTrans, acBlkTblRec, east);
                    west.Layer = wallLayer.Name;
                    addEntityToBlockDefinition(acTrans, acBlkTblRec, west);
                    // Each opening edge records the other's handle, so the second line must
                    // already exist when the first is tagged; both lines are created before either
                    // is tagged.
                    Wall2.applyWallXData(Wall2.xDataWallWindowJamb, west.Handle.ToString(), wallHeight, headerHeight, headerHeight - windowHeight, east.ObjectId);
                    Wall2.applyWallXData(Wall2.xDataWallWindowJamb, east.Handle.ToString(), wallHeight, headerHeight, headerHeight - windowHeight, west.ObjectId);
                }
                // Commit the changes and dispose of the transaction
                acTrans.Commit();
            }
        }
        
        // Helper method to add an entity to the BTR & as a new DBOject to the transaction
        private static void addEntityToBlockDefinition(Transaction acTrans, BlockTableRecord btr, Entity ent)
        {
            btr.AppendEntity(ent);
            acTrans.AddNewlyCreatedDBObject(ent, true);
        }

        // Window strategies
        // Start point of the left jamb, or the origin when there is no wall width or jamb depth.
        private static Point3d jambOneStartPoint()
        {
            if(wallWidth > 0 && jambDepth > 0)
            {
                // The left jamb starts jambY above startPoint so it sits centred in the wall
                // thickness.
                return startPoint.Polar(Methods.rad090, jambY());
            }
            // Without a positive wall width and jamb depth the jamb falls back to the drawing
            // origin, ignoring startPoint.
            return Point3d.Origin;
        }

        // Start point of the right jamb, one opening width minus a jamb width from the left jamb
        private static Point3d jambTwoStartPoint()
        {

            if (wallWidth > 0 && jambWidth > 0 && jambDepth > 0)
            {
                // Offsetting by openingWidth minus one jamb width puts the right jamb's outer face
                // exactly at the far end of the opening. Example: opening 60, jamb 4 puts it at x
                // = 56.
                return jambOneStartPoint().Polar(0, openingWidth - jambWidth);
            }

            // The fallback keeps only the x offset and drops startPoint and the vertical centring.
            return new Point3d(openingWidth - jambWidth, 0, 0);
        }

        private static Point3d sill01StartPoint()
        {
            return startPoint;
        }

        private static Point3d sill01EndPoint()
        {
            return startPoint.Polar(0, openingWidth);
        }

        private static Point3d sill02StartPoint()
        {
            return startPoint.Polar(Methods.rad090, wallWidth);
        }

        private static Point3d sill02EndPoint()
        {
            return sill02StartPoint().Polar(0, openingWidth);
        }

        private static double jambXRight()
        {
            return openingWidth - jambWidth;
        }

        // Used post setting of the wall width to find the starting Y from which the jamb needs to start drawing from
        // Assumes 1/2 the jambDepth is from the upper half and the last half is at the lower half
        // This shows accepted vertical justification for the jambs
        private static double jambY()
        {
            // Centres the jamb across the wall thickness. Example: wall 12, jamb depth 6 gives a
            // start 3 up from startPoint, leaving 3 on each side. A jamb deeper than the wall
            // gives a negative offset.
            return (wallWidth - jambDepth) / 2;
        }

        // put in a static just in case it can be used elsewhere
        private static void applyWindowXData(string xDataTitle, Autodesk.AutoCAD.DatabaseServices.ObjectId id)
        {
            ResultBuffer rb = new ResultBuffer();
            // Application name group (1001) must come before the string (1000) so the xdata is
            // registered under this software's name.
            rb.Add(new TypedValue((int)DxfCode.ExtendedDataRegAppName, Commands.psDrawWindowsSoftwareName));
            rb.Add(new TypedValue((int)DxfCode.ExtendedDataAsciiString, xDataTitle));
            dictionaryTools.Methods.AddXData(id, rb);
        }

        public static double getPaneLength(double openingWidth, double jambWidth, int panes)
        {
            // Splits what is left of the opening after panes+1 jamb widths evenly among the panes.
            // Example: opening 60, jamb 4, 3 panes gives (60 - 16) / 3 = 14.667. With panes 0 this
            // divides by zero, so callers route 0 and 1 pane to the single glass line instead.
            return (openingWidth - (jambWidth * (panes + 1))) / panes;
        }
    }
}
