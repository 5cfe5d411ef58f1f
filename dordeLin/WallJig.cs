using Autodesk.AutoCAD.ApplicationServices;
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.EditorInput;
using Autodesk.AutoCAD.Geometry;
using Autodesk.AutoCAD.GraphicsInterface;
using System.Windows.Forms;
using aCommon;
using Common;

namespace dordeLin
{
    public class WallJig : DrawJig
    {
        static Plane planeXY = new Plane(new Point3d(0, 0, 0), Vector3d.ZAxis);
        /// <summary>
        /// These statics are read once, on the first use of the class, so they keep pointing at
        /// whichever document was active then.
        /// </summary>
        static Document acActiveDoc = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument;
        static Database acCurDb = acActiveDoc.Database;
        static Editor acActiveDocEd = acActiveDoc.Editor;
        public Point3d basePoint = Point3d.Origin; //We always have a base
        public Point3d cursorPoint;
        public int cPoints;         // number of wall points (so far)
        public bool bUndo;          // flag to undo the point selected
        public bool bClose;
        public Line lineLeft;
        public Line lineRight;
        DBText text;

        protected override SamplerStatus Sampler(JigPrompts prompts)
        {
            JigPromptPointOptions jigOpts = new JigPromptPointOptions("\nSelect a wall point: ");
            // Set our prompt appropriately
            // Restrictions
            jigOpts.UserInputControls = UserInputControls.GovernedByOrthoMode |
                                      UserInputControls.Accept3dCoordinates |
                                      UserInputControls.NoZeroResponseAccepted |
                                      UserInputControls.GovernedByUCSDetect |
                                      UserInputControls.NullResponseAccepted;

            jigOpts.AppendKeywordsToMessage = true;

            if (cPoints > 0)
            {
                jigOpts.Keywords.Add("Undo");
            }
            // Close appears only once three points exist, since fewer cannot close a wall run.
            if (cPoints > 2)
            {
                jigOpts.Keywords.Add("Close");
            }
            //Add a rubber band line
            jigOpts.BasePoint = basePoint;
            jigOpts.UseBasePoint = true;
            jigOpts.Cursor = CursorType.RectangularCursor;
            //Acquire the point within the jig
            PromptPointResult dres = prompts.AcquirePoint(jigOpts);

            //Check for a cancel
            if (dres.Status == PromptStatus.Cancel) return SamplerStatus.Cancel;

            //Check if we got a KeyWord input rather than a point
            if (dres.Status == PromptStatus.Keyword)
            {
                if (dres.StringResult.Equals("Undo"))
                {
                    // The flag only records the request; the point is removed by the code that
                    // runs the jig, which must also clear the flag.
                    bUndo = true;
                    return SamplerStatus.OK;
                }

                if (dres.StringResult.Equals("Close"))
                {
                    bClose = true;
                    return SamplerStatus.OK;
                }
            }

            //Check if our mouse point has changed since the last jig query
            if (dres.Value.IsEqualTo(cursorPoint)) return SamplerStatus.NoChange;

            //Assign our mouse point
            cursorPoint = dres.Value;

            //Return an OK status
            return SamplerStatus.OK;
        }
        protected override bool WorldDraw(WorldDraw draw)
        {
            //Draw the rubber band line between the base point and the dynamic "live" point on screen that represents where the cursor is located.

            double angle = (basePoint.Convert2d(planeXY) - cursorPoint.Convert2d(planeXY)).Angle;


            // Methods.getPoints is given the wall justification and half the wall width; a result
            // of 4 points is read as left-line start/end, then right-line start/end.
            Point3dCollection points = Methods.getPoints(Wall.wallJustification, basePoint, cursorPoint, angle, Wall.halfWallWidth());
            // With anything other than exactly four points, nothing is drawn this pass, yet the
            // jig still reports success.
            if (points != null && points.Count == 4)
            {
                lineLeft = new Line(points[0], points[1]);
                lineRight = new Line(points[2], points[3]);

                //Add wall Length DBText
                text = new DBText();
                text.Height = aCommon.Methods.screenAspectRatio10();
                text.SetDatabaseDefaults();
                text.Justify = AttachmentPoint.MiddleCenter;
                // The angle runs from the cursor back to the base point, so adding 180 degrees
                // turns the label to follow the drawing direction.
                text.Rotation = angle + Angles.Degrees_Radians_Conversion(180);

                text.TextString = aCommon.Methods.ToDistance(lineLeft.Length);
                Point3d position = lineLeft.StartPoint.Polar(lineLeft.Angle, lineLeft.Length / 2);
                // This shifts the label a quarter of the wall width off the left line at 270
                // degrees from its direction. A 200 wide wall puts it 50 units away.
                position = position.Polar(lineLeft.Angle + Angles.Degrees_Radians_Conversion(270), Wall.wallWidth / 4);
                text.Position = position;

                draw.Geometry.Draw(lineLeft);
                draw.Geometry.Draw(lineRight);
                draw.Geometry.Draw(text);
                // The circle marks the cursor at a fixed radius of 1.5 drawing units, so it does
                // not scale with the zoom.
                draw.Geometry.Draw(new Circle(cursorPoint, Vector3d.ZAxis, 1.5));
            }
            return true;

        }

        public void Cleanup()
        {
        }
        public WallJig() : base()
        {
        }

        class JigMessageFilter : IMessageFilter
        {
            int WM_KEYDOWN = 0x100;
            public bool PreFilterMessage(ref Message m)
            {
                if (m.Msg == WM_KEYDOWN)  //Is this a KeyDown event?
                {
                    // The values 32 and 9 are the Windows virtual-key codes for Space and Tab.
                    if ((int)m.WParam == (int)Keys.Space)  //Is this a SpaceBar press?
                    {
                        return true;   //Swallow the message (it doesn't feed through to the jig)
                    }
                    if ((int)m.WParam == (int)Keys.Tab)  //Is this a Tab press?
                    {
                        return true;   //Swallow the message (it doesn't feed through to the jig)
                    }
                }
                return false; // allow other messages through
            }
        }

    }

}
