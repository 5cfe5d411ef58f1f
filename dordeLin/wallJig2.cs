/*
 * Previews walls in AutoCAD as pairs of parallel lines while the user picks points, using a
 * DrawJig whose Sampler and WorldDraw are called in turn for each cursor move. Sampler reads
 * either a point, stored in cursorPoint, or a keyword, which either sets one of the public b-flags
 * or calls into Wall2. WorldDraw then picks one of three previews from that state: a four-wall
 * rectangle in corner mode, a two-leg wall ending at Wall2.rightEndPoint, or a single straight
 * wall from basePoint to the cursor. The three getPoints overloads turn those inputs and the
 * current justification into offset line endpoints. The constructor installs a process-wide Tab
 * key filter that stays active until Cleanup removes it.
 */
using System;
using aCommon;
using aCommon.Forms;
using acadDatabase = Autodesk.AutoCAD.DatabaseServices;
using acadGeometry = Autodesk.AutoCAD.Geometry;
using acadRuntime = Autodesk.AutoCAD.Runtime;
using Win = System.Windows.Forms;
using Common;

namespace dordeLin {
    
    /// <summary>
    /// basePoint and cPoints are never assigned inside this class, so both keep whatever value they
    /// were last given from outside. The b-flags are only ever set to true here, so any code that
    /// reads them after a drag must also clear them.
    /// </summary>
    public class WallJig2 : Autodesk.AutoCAD.EditorInput.DrawJig {

        //Constructor
        public WallJig2() {
            currentJig = this;
            // we add a message filter to trap keypresses from Tab
            messageFilter = new JigMessageFilter();
            // The filter is added to the WinForms message loop for the whole process, so Tab keeps
            // cycling the wall justification until Cleanup removes the filter. Each instance adds
            // its own filter.
            Win.Application.AddMessageFilter( messageFilter );
        }

        #region public properties
        /// <summary>
        /// This is the moving end of the preview: the last sampled point or the From point. It
        /// serves as the opposite rectangle corner in corner mode, the side-deciding point in
        /// right-end mode and the wall end in single-segment mode.
        /// </summary>
        public acadGeometry.Point3d cursorPoint;
        /// <summary>
        /// This is the fixed point that every preview stretches from. When cPoints is above zero it
        /// is also passed to the prompt as the rubber-band base. It defaults to the world origin.
        /// </summary>
        public acadGeometry.Point3d basePoint = acadGeometry.Point3d.Origin;
        /// <summary>
        /// This counts the points already picked and gates the keywords: Undo and COrners appear
        /// from 1, End and RightEnd from 2, and CLose from 3. The single-segment preview is drawn
        /// only when the count is above zero.
        /// </summary>
        public int cPoints;
        public bool bClose;
        /// <summary>
        /// Once this is true, WorldDraw draws the rectangle preview and Sampler stops requesting
        /// the rubber-band cursor.
        /// </summary>
        public bool bCorners;
        public bool bEnd;
        public bool bSettings;
        public bool bUndo;
        /// <summary>
        /// While this is set, Sampler withholds From, End, RightEnd and CLose.
        /// </summary>
        public bool bRightEnd;
        /// <summary>
        /// This holds the first line of the latest preview, and lineRight holds the second. Both
        /// are rebuilt on every drawing pass and keep their previous values when a pass draws
        /// nothing.
        /// </summary>
        public acadDatabase.Line lineLeft;
        public acadDatabase.Line lineRight;
        /// <summary>
        /// This is the crossing found by aCommon.Methods.inters in the right-end preview; only
        /// element 0 is used.
        /// </summary>
        public acadGeometry.Point3d[] intersectionPoint;
        /// <summary>
        /// This holds the point list from the rectangle or right-end preview. The single-segment
        /// preview uses its own local list, so this field is not updated in that mode.
        /// </summary>
        public acadGeometry.Point3dCollection linePoints;
        #endregion public properties

        #region Private Properties
        private static WallJig2 currentJig;
        private static acadGeometry.Plane planeXY = new acadGeometry.Plane(new acadGeometry.Point3d(0, 0, 0), acadGeometry.Vector3d.ZAxis);
        /// <summary>
        /// Both settings values are read once, when the class's static fields are first
        /// initialised. sSettings then serves as the settings keyword's global and local name, and
        /// as the text Sampler compares results against.
        /// </summary>
        private static string sSettings = Properties.Settings.Default.sSettings;
        private static string sJustifcation = Properties.Settings.Default.sJustification;
        private bool update;
        private JigMessageFilter messageFilter;
        #endregion  private properties

        /// <summary>
        /// Sampler for Jig
        /// </summary>
        /// <param name="prompts"></param>
        /// <returns></returns>
        protected override Autodesk.AutoCAD.EditorInput.SamplerStatus Sampler(Autodesk.AutoCAD.EditorInput.JigPrompts prompts) {
            try { 
                // The options are rebuilt on every call because the offered keywords depend on the
                // current cPoints, bRightEnd and justification text.
                Autodesk.AutoCAD.EditorInput.JigPromptPointOptions jigOpts = new Autodesk.AutoCAD.EditorInput.JigPromptPointOptions("\nEnter wall point: ");
                // NullResponseAccepted lets Enter end the prompt without a point,
                // NoZeroResponseAccepted refuses a zero value, and GovernedByOrthoMode lets Ortho
                // constrain the point relative to the base point.
                jigOpts.UserInputControls = (Autodesk.AutoCAD.EditorInput.UserInputControls.Accept3dCoordinates | Autodesk.AutoCAD.EditorInput.UserInputControls.NoZeroResponseAccepted | Autodesk.AutoCAD.EditorInput.UserInputControls.NullResponseAccepted | Autodesk.AutoCAD.EditorInput.UserInputControls.GovernedByOrthoMode | Autodesk.AutoCAD.EditorInput.UserInputControls.GovernedByUCSDetect);
                jigOpts.AppendKeywordsToMessage = true;
                // Keywords.Add takes a global name, a local name and a display name. Here the
                // first two are the stored settings string and the display text comes from
                // Wall2.settingsString().
                jigOpts.Keywords.Add( sSettings, sSettings, Wall2.settingsString() );
                if ( cPoints > 0 ) {
                    jigOpts.Keywords.Add("Undo");
                    jigOpts.Keywords.Add("COrners");
                    // With a base point set, AutoCAD measures relative input and Ortho from the
                    // last picked point.
                    jigOpts.BasePoint = basePoint;
                    jigOpts.UseBasePoint = true;
                    // Corner mode keeps the default cursor, so the rectangle preview is the only
                    // visual link back to basePoint.
                    if ( !bCorners) {
                        jigOpts.Cursor = Autodesk.AutoCAD.EditorInput.CursorType.RubberBand;
                    }
                }
                // The justification keyword is named by Wall2's current text. The comparison at
                // the keyword check makes the same call, so both agree after every
                // incrementJustification.
                jigOpts.Keywords.Add( Wall2.justificationString() );
                if( !bRightEnd ) { 
                    jigOpts.Keywords.Add("From");
                }
                if ( cPoints > 1 && !bRightEnd ) { 
                    jigOpts.Keywords.Add("End");
                    jigOpts.Keywords.Add("RightEnd");
                }
                if( cPoints > 2 && !bRightEnd ) {
                    jigOpts.Keywords.Add("CLose");
                }
                // AcquirePoint returns once per cursor move or keyword entry, and each return
                // drives one decision about redrawing.
                Autodesk.AutoCAD.EditorInput.PromptPointResult jigRes = prompts.AcquirePoint( jigOpts );
                // Esc ends the drag. Returning Cancel here is the only way Sampler stops the jig
                // other than through the exception handlers.
                if ( jigRes.Status == Autodesk.AutoCAD.EditorInput.PromptStatus.Cancel ) {
                    return Autodesk.AutoCAD.EditorInput.SamplerStatus.Cancel;
                }
                // Each keyword only sets a field or calls Wall2; the comparisons are exact and
                // case-sensitive against the global names added above, for example "COrners" or
                // "CLose".
                if ( jigRes.Status == Autodesk.AutoCAD.EditorInput.PromptStatus.Keyword ) {
                    if( jigRes.StringResult.Equals("COrners") ) {
                        bCorners = true;
                    } else if ( jigRes.StringResult.Equals( "CLose" ) ) {
                        bClose = true;
                    } else if( jigRes.StringResult.Equals("End") ) {
                        bEnd = true;
                    } else if ( jigRes.StringResult.Equals( Wall2.justificationString() ) ) {
                        // The justification value is cycled in Wall2. On the next drawing pass,
                        // getPoints uses the new value to choose its offset case.
                        Wall2.incrementJustification();
                    } else if ( jigRes.StringResult.Equals( "From" ) ) {
                        // A result equal to the world origin is treated as no From point. A From
                        // point picked exactly at the origin is therefore ignored, and cursorPoint
                        // is reset to the origin without a redraw.
                        acadGeometry.Point3d ptFrom = Methods.fromPoint();
                        if ( ptFrom != acadGeometry.Point3d.Origin ) { 
                            cursorPoint = ptFrom;
                        } else {
                            cursorPoint = acadGeometry.Point3d.Origin;
                            return Autodesk.AutoCAD.EditorInput.SamplerStatus.NoChange;
                        }
                    } else if ( jigRes.StringResult.Equals( "RightEnd" ) ) {
                            // Setting this flag removes From, End, RightEnd and CLose from the
                            // next prompt.
                            bRightEnd = true;
                    }else if ( jigRes.StringResult.Equals( sSettings ) ) {
                        bSettings = true;
                    } else if( jigRes.StringResult.Equals("Undo") ) {
                        bUndo = true;
                    }
                } else { 
                    if ( update ) {
                        Wall2.incrementJustification();
                        update = false;
                        return Autodesk.AutoCAD.EditorInput.SamplerStatus.NoChange;
                    } else { 
                        // IsEqualTo compares with AutoCAD's default tolerance. If the cursor has
                        // not moved, Sampler returns NoChange and WorldDraw is skipped.
                        if( jigRes.Value.IsEqualTo( cursorPoint ) ){
                            return Autodesk.AutoCAD.EditorInput.SamplerStatus.NoChange;
                        } else {
                            cursorPoint = jigRes.Value;
                        }
                    }
                }
                // Returning OK makes AutoCAD call WorldDraw again with the updated fields.
                return Autodesk.AutoCAD.EditorInput.SamplerStatus.OK;
            } catch (acadRuntime.Exception e) {
				// Any AutoCAD exception is shown in a message box and ends the drag as cancelled;
				// the handler below does the same for other exceptions.
				System.Windows.Forms.MessageBox.Show(
					e.ToString() + Environment.NewLine + e.Message, "CAD Debug - Sampler");
                return Autodesk.AutoCAD.EditorInput.SamplerStatus.Cancel;
            } catch(Exception e) {
				System.Windows.Forms.MessageBox.Show(
					e.ToString() + Environment.NewLine + e.Message, "System Debug - Sampler");
                return Autodesk.AutoCAD.EditorInput.SamplerStatus.Cancel;
            }
        }

        /// <summary>
        /// //////////////////////////////// WorldDraw ////////////////////////
        /// </summary>
        /// <param name="draw"></param>
        /// <returns></returns>
        protected override bool WorldDraw( Autodesk.AutoCAD.GraphicsInterface.WorldDraw draw ) {
            try { 
                // Corner mode treats basePoint and cursorPoint as opposite corners of an
                // axis-aligned rectangle of four walls.
                if ( bCorners ) {
                    acadGeometry.Point3d northWest = new acadGeometry.Point3d();
                    acadGeometry.Point3d northEast = new acadGeometry.Point3d();
                    acadGeometry.Point3d southEast = new acadGeometry.Point3d();
                    acadGeometry.Point3d southWest = new acadGeometry.Point3d();
                    acadGeometry.Plane planeXY = new acadGeometry.Plane(
                        new acadGeometry.Point3d( 0, 0, 0 ),
                        acadGeometry.Vector3d.ZAxis );
                    // AngleOnPlane gives a value from 0 up to 2π. Its quadrant decides which
                    // corner variables receive basePoint and cursorPoint, and the other two
                    // corners are built from the X and Y of those two. For example, base (0,0) and
                    // cursor (10,5) give about 0.46 rad, so northWest=(0,0), southEast=(10,5),
                    // northEast=(10,0) and southWest=(0,5).
                    double angle = basePoint.GetVectorTo( cursorPoint ).AngleOnPlane ( planeXY);
                    if ( angle >= 0 && angle < Angles.radians090 ) {
                        northWest = basePoint;
                        southEast = cursorPoint;
                        northEast = new acadGeometry.Point3d( southEast.X, northWest.Y, northWest.Z );
                        southWest = new acadGeometry.Point3d( northWest.X, southEast.Y, northWest.Z );
                    } else if( angle >= Angles.radians090 && angle < Angles.radians180 ) {
                        southWest = cursorPoint;
                        northEast = basePoint;
                        northWest = new acadGeometry.Point3d( southWest.X, northEast.Y, northEast.Z );
                        southEast = new acadGeometry.Point3d( northEast.X, southWest.Y, northEast.Z );
                    } else if( angle >= Angles.radians180 && angle < Angles.radians270 ) {
                        northWest = cursorPoint;
                        southEast = basePoint;
                        northEast = new acadGeometry.Point3d( southEast.X, northWest.Y, northWest.Z );
                        southWest = new acadGeometry.Point3d( northWest.X, southEast.Y, northWest.Z );
                    } else {
                        southWest = basePoint;
                        northEast = cursorPoint;
                        northWest = new acadGeometry.Point3d( southWest.X, northEast.Y, northEast.Z );
                        southEast = new acadGeometry.Point3d( northEast.X, southWest.Y, northEast.Z );
                    }
                    // If any corner lies exactly on the world origin, nothing is drawn. This
                    // includes every rectangle started from a basePoint at the origin.
                    if ( northWest != acadGeometry.Point3d.Origin 
                        && northEast != acadGeometry.Point3d.Origin 
                        && southEast != acadGeometry.Point3d.Origin 
                        && southWest != acadGeometry.Point3d.Origin ) {
                        // The sixteen points form eight lines taken as consecutive pairs. The
                        // count check also catches the null that getPoints returns after a caught
                        // exception.
                        linePoints = getPoints(Wall2.wallJustification, northWest, northEast, southEast, southWest, Wall2.halfWallWidth() );
                        if ( linePoints != null && linePoints.Count == 16 ) {
                            lineLeft = new acadDatabase.Line( linePoints[0], linePoints[1] );
                            lineRight = new acadDatabase.Line( linePoints[2], linePoints[3] );
                            acadDatabase.Line lineFive = new acadDatabase.Line( linePoints[4], linePoints[5] );
                            acadDatabase.Line lineSix = new acadDatabase.Line( linePoints[6], linePoints[7] );
                            acadDatabase.Line lineSeven = new acadDatabase.Line( linePoints[8], linePoints[9] );
                            acadDatabase.Line lineEight = new acadDatabase.Line( linePoints[10], linePoints[11] );
                            acadDatabase.Line lineNine = new acadDatabase.Line( linePoints[12], linePoints[13] );
                            acadDatabase.Line lineTen = new acadDatabase.Line( linePoints[14], linePoints[15] );
                            draw.Geometry.Draw( lineLeft );
                            draw.Geometry.Draw( lineRight );
                            draw.Geometry.Draw(lineFive);
                            draw.Geometry.Draw( lineSix );
                            draw.Geometry.Draw( lineSeven );
                            draw.Geometry.Draw( lineEight );
                            draw.Geometry.Draw( lineNine );
                            draw.Geometry.Draw( lineTen );
                            // An MText label at the rectangle's centre shows its two sizes; its
                            // height comes from aCommon.Methods.screenAspectRatio10 and its style
                            // from the "Standard" text style.
                            acadDatabase.MText dimensions = new acadDatabase.MText();
                            dimensions.SetDatabaseDefaults();
                            dimensions.TextHeight = aCommon.Methods.screenAspectRatio10();
                            dimensions.TextStyleId = textTools.Methods.getTextStyleId("Standard");
                            dimensions.Attachment = Autodesk.AutoCAD.DatabaseServices.AttachmentPoint.MiddleCenter;
                            // Justification 0 labels the loop that starts with lineRight, 1 labels
                            // the picked corner distances, and any other value labels the loop
                            // that starts with lineLeft. In each case that is the loop lying on
                            // the picked rectangle, as traced in the third getPoints overload.
                            switch(Wall2.wallJustification) {
                                case 0:
                                    dimensions.Contents = string.Format( "{0} x {1}\nOutside to Outside", 
                                    aCommon.Methods.ToDistance(lineRight.Length), 
                                    aCommon.Methods.ToDistance(lineSix.Length ) );
                                    break;
                                case 1:
                                    double xDistance = northWest.DistanceTo(northEast);
                                    double yDistance = northEast.DistanceTo(southEast);
                                    dimensions.Contents = string.Format( "{0} x {1}\nCenter to Center",
                                        aCommon.Methods.ToDistance( xDistance ),
                                        aCommon.Methods.ToDistance( yDistance ) );
                                    break;
                                default:
                                    dimensions.Contents = string.Format( "{0} x {1}\nInside to Inside", 
                                        aCommon.Methods.ToDistance(lineLeft.Length ), 
                                        aCommon.Methods.ToDistance(lineFive.Length ) );
                                    break;
                            }
                            // northWest and southEast are always opposite corners, so their
                            // midpoint is the rectangle's centre.
                            acadGeometry.Point3d midPointNorth = GeomExt.midPoint( northWest, southEast );
                            dimensions.Location = midPointNorth;
                            draw.Geometry.Draw( dimensions );
                        }
                    }
                } else {
                    // Outside corner mode, a rightEndPoint that is not the world origin switches
                    // the preview to the two-leg right-end preview.
                    acadGeometry.Point3d rightEndPoint = Wall2.rightEndPoint;
                    if ( rightEndPoint != acadGeometry.Point3d.Origin ) {
                        // Both angles are 2D vector angles in the range 0 to 2π, measured at the
                        // right end toward the cursor and toward basePoint.
                        double cutAngle = ((cursorPoint.Convert2d(planeXY)- rightEndPoint.Convert2d(planeXY)).Angle);
                        double wallAngle = ( basePoint.Convert2d(planeXY) - rightEndPoint.Convert2d(planeXY)).Angle;
                        Angles.Degrees_Radians_Conversion( cutAngle, true );
                        Angles.Degrees_Radians_Conversion(wallAngle, true);
                        // This is true when the cursor lies counterclockwise of the wall direction
                        // by less than 180°, including the wrap past zero. For example, wallAngle
                        // 350° and cutAngle 10° pass the second test because 10 < 350 − 180.
                        if ( ( cutAngle > wallAngle && cutAngle < wallAngle + Angles.radians180 )
                            || cutAngle < wallAngle - Angles.radians180 ) { 
                            // Each direction is given to inters as a second point one unit away
                            // along it: here the end wall runs at endWallLineAngle + 90° from the
                            // right end and the base line at endWallLineAngle + 180°.
                            acadGeometry.Point3d endAlphaOriginal = GeomExt.Polar(rightEndPoint, Wall2.endWallLineAngle + Angles.radians090 , 1 );
                            acadGeometry.Point3d intersectionAlphaOriginal = GeomExt.Polar(basePoint, Wall2.endWallLineAngle + Angles.radians180, 1);
                            intersectionPoint = aCommon.Methods.inters(rightEndPoint, endAlphaOriginal, basePoint, intersectionAlphaOriginal, false);
                        } else {
                            // On the other side, the end wall runs at endWallLineAngle from the
                            // right end and the base line at endWallLineAngle + 90° from
                            // basePoint.
                            acadGeometry.Point3d endAlphaOriginal = GeomExt.Polar(rightEndPoint, Wall2.endWallLineAngle, 1);
                            acadGeometry.Point3d intersectionAlphaOriginal = GeomExt.Polar(basePoint, Wall2.endWallLineAngle + Angles.radians090, 1);
                            intersectionPoint = aCommon.Methods.inters(rightEndPoint, endAlphaOriginal, basePoint, intersectionAlphaOriginal, false);
                        }
                        // When aCommon.Methods.inters finds no intersection, the preview draws nothing.
                        if ( intersectionPoint != null && intersectionPoint.Length != 0 ) { 
                            // The eight points are the two edges of the basePoint-to-corner leg
                            // followed by the two edges of the corner-to-rightEndPoint leg.
                            linePoints = getPoints(Wall2.wallJustification, basePoint, intersectionPoint[0], rightEndPoint, Wall2.halfWallWidth());
                            if ( linePoints != null && linePoints.Count == 8 ) {
                                lineLeft = new acadDatabase.Line(linePoints[0], linePoints[1]);
                                lineRight = new acadDatabase.Line(linePoints[2], linePoints[3]);
                                acadDatabase.Line lineFive = new acadDatabase.Line(linePoints[4], linePoints[5]);
                                acadDatabase.Line lineSix = new acadDatabase.Line(linePoints[6], linePoints[7]);
                                draw.Geometry.Draw(lineLeft);
                                draw.Geometry.Draw(lineRight);
                                draw.Geometry.Draw(lineFive);
                                draw.Geometry.Draw(lineSix);
                            }
                        }
                     } else if(cPoints > 0) {
                        // The angle is measured from the cursor toward basePoint, so getPoints
                        // offsets relative to that reversed direction.
                        double angleXaxis = ( basePoint.Convert2d(planeXY) - cursorPoint.Convert2d(planeXY) ).Angle;
                        acadGeometry.Point3dCollection trimLines = getPoints(Wall2.wallJustification, basePoint, cursorPoint, angleXaxis, Wall2.halfWallWidth());
                        if( trimLines != null && trimLines.Count > 0 && trimLines.Count == 4) { 
                            lineLeft = new acadDatabase.Line(trimLines[0], trimLines[1]);
                            lineRight = new acadDatabase.Line(trimLines[2], trimLines[3]);
                            acadDatabase.DBText dimensions = new acadDatabase.DBText();
                            dimensions.Height = aCommon.Methods.screenAspectRatio10();
                            dimensions.SetDatabaseDefaults();
                            dimensions.Justify = acadDatabase.AttachmentPoint.MiddleCenter;
                            // Adding 180° turns the text to read along the basePoint-to-cursor
                            // direction.
                            dimensions.Rotation = angleXaxis + Angles.Degrees_Radians_Conversion( 180 );
                            dimensions.TextString = aCommon.Methods.ToDistance(lineLeft.Length);
                            // Points 0 and 3 are diagonal corners of the wall band, so their
                            // midpoint is the band's centre.
                            acadGeometry.Point3d midPointNine_Ten = GeomExt.midPoint(trimLines[0],trimLines[3]);
                            dimensions.Position = midPointNine_Ten;
                            draw.Geometry.Draw(lineLeft);
                            draw.Geometry.Draw(lineRight);
                            draw.Geometry.Draw( dimensions );
                        }
                    }
                }
            } catch( acadRuntime.Exception e ) {
				System.Windows.Forms.MessageBox.Show(
					e.ToString() + Environment.NewLine + e.Message, "CAD Debug - WorldDraw");
                // Returning false after a caught exception ends this drawing pass without the rest
                // of the preview.
                return false;
            } catch( Exception e ) {
				System.Windows.Forms.MessageBox.Show(
					e.Message, "SYS Debug - WorldDraw" );
                return false;
            }
            // Returning true tells AutoCAD that this pass is complete, so no per-viewport drawing
            // is requested.
            return true;
        }

        /// <summary>
        /// This must run once after the drag for every instance built. Otherwise that instance's
        /// Tab filter stays in the message loop.
        /// </summary>
        public void Cleanup() {
            // remove the message filter that we installed before
            Win.Application.RemoveMessageFilter(messageFilter);
        }

        [System.Security.Permissions.SecurityPermission(
            System.Security.Permissions.SecurityAction.LinkDemand, Flags = 
            System.Security.Permissions.SecurityPermissionFlag.UnmanagedCode ) ]
        private class JigMessageFilter : Win.IMessageFilter {
            private int WM_KEYDOWN = 0x100;
            private int VK_TAB = 9;
            /// <summary>
            /// Tab key-downs are consumed after cycling the justification. Moving the cursor down
            /// one pixel yields a new sampled point, so Sampler returns OK and the preview redraws
            /// with the new offsets.
            /// </summary>
            public bool PreFilterMessage(ref Win.Message m) {
                if ( m.Msg == WM_KEYDOWN && (int)m.WParam == VK_TAB ) {
                    Wall2.incrementJustification();
                    System.Drawing.Point cursorPos = ( Win.Cursor.Position as
                    System.Drawing.Point? ).GetValueOrDefault();
                    Win.Cursor.Position = new System.Drawing.Point( cursorPos.X, cursorPos.Y + 1 );
                    return true;
                } else { 
                    // Every other message passes on to normal handling.
                    return false;
                } 
            }
        }

        /// <summary>
        /// general routines
        /// </summary>
        /// <param name="justification"></param>
        /// <param name="pointOne"></param>
        /// <param name="pointTwo"></param>
        /// <param name="angle"></param>
        /// <param name="halfWallWidth"></param>
        /// <returns></returns>
        public static acadGeometry.Point3dCollection getPoints( int justification, acadGeometry.Point3d pointOne, 
            acadGeometry.Point3d pointTwo, double angle, double halfWallWidth ) {
            // This builds the two edges of one straight wall along angle, each point moved by
            // halfWallWidth. Justification 1 keeps the picked line centred, 0 first shifts it
            // toward angle + 270°, and any other value shifts it toward angle + 90°. With angle 0,
            // h = 5 and points (0,0) and (10,0), case 1 gives (0,5),(10,5),(0,−5),(10,−5), while
            // case 0 gives (0,0),(10,0),(0,−10),(10,−10). Indices 0–1 form one edge and 2–3 the
            // other; a caught exception returns null.
            try {
                acadGeometry.Point3d newPointOne, newPointTwo;
                switch( justification ) {
                    case 0:
                        newPointOne = GeomExt.Polar( pointOne, angle + Angles.Degrees_Radians_Conversion( 270 ), halfWallWidth ); 
                        newPointTwo = GeomExt.Polar( pointTwo, angle + Angles.Degrees_Radians_Conversion( 270 ), halfWallWidth );
                        break;
                    case 1:
                        newPointOne = pointOne;
                        newPointTwo = pointTwo;
                        break;
                    default:
                           newPointOne = GeomExt.Polar( pointOne, angle + Angles.Degrees_Radians_Conversion( 90 ), halfWallWidth ); 
                           newPointTwo = GeomExt.Polar( pointTwo, angle + Angles.Degrees_Radians_Conversion( 90 ), halfWallWidth );
                           break;
                }
                acadGeometry.Point3dCollection combinedPoints = new acadGeometry.Point3dCollection();
                combinedPoints.Add( GeomExt.Polar( newPointOne, angle + Angles.Degrees_Radians_Conversion( 90 ), halfWallWidth ) ); //0
                combinedPoints.Add( GeomExt.Polar( newPointTwo, angle + Angles.Degrees_Radians_Conversion( 90 ), halfWallWidth ) ); //1
                combinedPoints.Add( GeomExt.Polar( newPointOne, angle + Angles.Degrees_Radians_Conversion( 270 ), halfWallWidth ) ); //2
                combinedPoints.Add( GeomExt.Polar( newPointTwo, angle + Angles.Degrees_Radians_Conversion( 270) , halfWallWidth ) ); //3
                return combinedPoints;
            } catch( acadRuntime.Exception e ) {
				System.Windows.Forms.MessageBox.Show(
					e.ToString() + Environment.NewLine + e.Message, "Debug - getPoints 1");
                return null;
            } catch(Exception e) {
				System.Windows.Forms.MessageBox.Show(
					e.ToString() + Environment.NewLine + e.Message, "Debug - getPoints 1");
                return null;
            }
        }

        public static acadGeometry.Point3dCollection getPoints( int justification, acadGeometry.Point3d basePoint, acadGeometry.Point3d intersectionPoint, acadGeometry.Point3d endPoint, double halfWallWidth ) {
            // This builds the edges of two wall legs that meet at intersectionPoint: one running
            // toward basePoint at angleOne and one running toward endPoint at angleTwo. Indices
            // 0–3 are the first leg's edges and 4–7 the second's. In case 1, base (0,10), corner
            // (0,0), end (10,0) and h = 1 give (−1,10),(−1,0),(1,10),(1,0) and then
            // (0,1),(10,1),(0,−1),(10,−1).
            try {
                acadGeometry.Plane planeXY = new acadGeometry.Plane(
                    new acadGeometry.Point3d( 0, 0, 0 ),
                    acadGeometry.Vector3d.ZAxis );
                acadGeometry.Point3d basePointOne;
                acadGeometry.Point3d basePointTwo;
                acadGeometry.Point3d endPointOne;
                acadGeometry.Point3d endPointTwo;
                double angleOne = ( basePoint.Convert2d( planeXY ) - intersectionPoint.Convert2d( planeXY ) ).Angle;
                double plusNinety = angleOne + Angles.Degrees_Radians_Conversion( 90 );
                double plusOneEighty = Angles.Degrees_Radians_Conversion( 180 );
                double plusTwoSeventy = angleOne
                    + Angles.Degrees_Radians_Conversion( 270 );
                double angleTwo = ( endPoint.Convert2d( planeXY ) - intersectionPoint.Convert2d( planeXY ) ).Angle;
                double plusNinetyTwo = angleTwo + Angles.Degrees_Radians_Conversion( 90 );
                double plusOneEightyTwo = Angles.Degrees_Radians_Conversion( 180 );
                double plusTwoSeventyTwo = angleTwo + Angles.Degrees_Radians_Conversion( 270 );
                // Case 0 shifts the first leg toward angleOne + 270° and slides both second-leg
                // points along angleOne. The default case shifts the first leg toward +90° and the
                // second leg toward angleTwo + 270°. Case 1 leaves both legs centred on the picked
                // lines.
                switch( justification ) {
                    case 0:
                        basePointOne = GeomExt.Polar( basePoint, plusTwoSeventy, halfWallWidth );
                        basePointTwo = GeomExt.Polar( intersectionPoint, plusTwoSeventy, halfWallWidth );
                        endPointOne = GeomExt.Polar( basePointTwo, angleOne, halfWallWidth );
                        endPointTwo = GeomExt.Polar( endPoint, angleOne, halfWallWidth );
                        break;
                    case 1:
                        basePointOne = basePoint;
                        basePointTwo = intersectionPoint;
                        endPointOne = basePointTwo;
                        endPointTwo = endPoint;
                        break;
                    default:
                        basePointOne = GeomExt.Polar( basePoint, plusNinety, halfWallWidth );
                        basePointTwo = GeomExt.Polar( intersectionPoint, plusNinety, halfWallWidth );
                        endPointOne = GeomExt.Polar( intersectionPoint, plusTwoSeventyTwo, halfWallWidth );
                        endPointTwo = GeomExt.Polar( endPoint, plusTwoSeventyTwo, halfWallWidth );
                        break;
                }
                acadGeometry.Point3dCollection combinedPoints = new acadGeometry.Point3dCollection();
                combinedPoints.Add( GeomExt.Polar( basePointOne, plusNinety, halfWallWidth ) );
                combinedPoints.Add( GeomExt.Polar( basePointTwo, plusNinety, halfWallWidth ) );
                combinedPoints.Add( GeomExt.Polar( basePointOne, plusTwoSeventy, halfWallWidth ) );
                combinedPoints.Add( GeomExt.Polar( basePointTwo, plusTwoSeventy, halfWallWidth ) );
                combinedPoints.Add( GeomExt.Polar( endPointOne, plusNinetyTwo, halfWallWidth ) );
                combinedPoints.Add( GeomExt.Polar( endPointTwo, plusNinetyTwo, halfWallWidth ) );
                combinedPoints.Add( GeomExt.Polar( endPointOne, plusTwoSeventyTwo, halfWallWidth ) );
                combinedPoints.Add( GeomExt.Polar( endPointTwo, plusTwoSeventyTwo, halfWallWidth ) );
                return combinedPoints;
            } catch (acadRuntime.Exception e) {
				System.Windows.Forms.MessageBox.Show(
					e.ToString() + Environment.NewLine + e.Message, "Debug - getPoints 2");
                return null;
            } catch(Exception e) {
				System.Windows.Forms.MessageBox.Show(
					e.ToString() + Environment.NewLine + e.Message, "Debut - getPoints 2");
                return null;
            }

        }

        public static acadGeometry.Point3dCollection getPoints( int justification, acadGeometry.Point3d intersectionPoint01, acadGeometry.Point3d intersectionPoint02, acadGeometry.Point3d intersectionPoint03, acadGeometry.Point3d intersectionPoint04, double halfWallWidth ) {
            // This builds two nested rectangles from four axis-aligned corners by moving each
            // point diagonally by halfWallWidth. Case 1 uses the corners as given, case 0 first
            // moves each corner inward in the traced example, and the default moves each one
            // outward. The repeated entries make consecutive pairs trace two closed loops:
            // 0→1→5→9→0 and 2→3→7→11→2.
            try {
                acadGeometry.Plane planeXY = new acadGeometry.Plane(
                    new acadGeometry.Point3d( 0, 0, 0 ),
                    acadGeometry.Vector3d.ZAxis );
                acadGeometry.Point3d basePointOne = new acadGeometry.Point3d();
                acadGeometry.Point3d basePointTwo = new acadGeometry.Point3d();
                acadGeometry.Point3d basePointThree = new acadGeometry.Point3d();
                acadGeometry.Point3d basePointFour = new acadGeometry.Point3d();

                // With corners (0,0),(10,0),(10,5),(0,5) and h = 1, case 1 yields an inner 8 × 3
                // loop from (1,1) and an outer 12 × 7 loop from (−1,−1). Case 0 moves the outer
                // loop onto the picked 10 × 5 rectangle, and the default moves the inner loop onto
                // it.
                switch( justification ) {
                    case 0:
                        basePointOne = GeomExt.Polar( intersectionPoint01, Angles.radians090, halfWallWidth );
                        basePointOne = GeomExt.Polar( basePointOne, 0, halfWallWidth );
                        basePointTwo = GeomExt.Polar( intersectionPoint02, Angles.radians090, halfWallWidth );
                        basePointTwo = GeomExt.Polar( basePointTwo, Angles.radians180, halfWallWidth);
                        basePointThree = GeomExt.Polar( intersectionPoint03, Angles.radians270, halfWallWidth );
                        basePointThree = GeomExt.Polar( basePointThree, Angles.radians180, halfWallWidth );
                        basePointFour = GeomExt.Polar( intersectionPoint04, Angles.radians270, halfWallWidth );
                        basePointFour = GeomExt.Polar( basePointFour, 0, halfWallWidth );
                        break;
                    case 1:
                        basePointOne = intersectionPoint01;
                        basePointTwo = intersectionPoint02;
                        basePointThree = intersectionPoint03;
                        basePointFour = intersectionPoint04;
                        break;
                    default:
                        basePointOne = GeomExt.Polar( intersectionPoint01, Angles.radians270, halfWallWidth );
                        basePointOne = GeomExt.Polar( basePointOne, Angles.radians180, halfWallWidth );
                        basePointTwo = GeomExt.Polar( intersectionPoint02, Angles.radians270, halfWallWidth );
                        basePointTwo = GeomExt.Polar( basePointTwo, 0, halfWallWidth );
                        basePointThree = GeomExt.Polar( intersectionPoint03, Angles.radians090, halfWallWidth );
                        basePointThree = GeomExt.Polar( basePointThree, 0, halfWallWidth );
                        basePointFour = GeomExt.Polar( intersectionPoint04, Angles.radians090, halfWallWidth );
                        basePointFour = GeomExt.Polar( basePointFour, Angles.radians180, halfWallWidth );
                        break;
                }

                acadGeometry.Point3d combinedPoints;
                acadGeometry.Point3dCollection outputPoints = new acadGeometry.Point3dCollection();
                combinedPoints = GeomExt.Polar( basePointOne, Angles.radians090, halfWallWidth );
                combinedPoints = GeomExt.Polar( combinedPoints, 0, halfWallWidth );
                outputPoints.Add( combinedPoints );
                combinedPoints = GeomExt.Polar( basePointTwo, Angles.radians090, halfWallWidth );
                combinedPoints = GeomExt.Polar( combinedPoints, Angles.radians180, halfWallWidth );
                outputPoints.Add( combinedPoints );
                combinedPoints = GeomExt.Polar( basePointOne, Angles.radians270, halfWallWidth );
                combinedPoints = GeomExt.Polar( combinedPoints, Angles.radians180, halfWallWidth );
                outputPoints.Add( combinedPoints );
                combinedPoints = GeomExt.Polar( basePointTwo, Angles.radians270, halfWallWidth );
                combinedPoints = GeomExt.Polar( combinedPoints, 0, halfWallWidth );
                outputPoints.Add( combinedPoints );
                // Reusing earlier entries lets the second line of each loop start where the
                // previous one ended. For example, entry 4 repeats entry 1, so the line from 1 to
                // 5 continues the edge from 0 to 1.
                outputPoints.Add( outputPoints[1] );
                combinedPoints = GeomExt.Polar( basePointThree, Angles.radians270, halfWallWidth );
                combinedPoints = GeomExt.Polar( combinedPoints, Angles.radians180, halfWallWidth );
                outputPoints.Add( combinedPoints );
                outputPoints.Add( outputPoints[3] );
                combinedPoints = GeomExt.Polar( basePointThree, Angles.radians090, halfWallWidth );
                combinedPoints = GeomExt.Polar( combinedPoints, 0, halfWallWidth );
                outputPoints.Add( combinedPoints );
                outputPoints.Add( outputPoints[5] );
                combinedPoints = GeomExt.Polar( basePointFour, Angles.radians270, halfWallWidth );
                combinedPoints = GeomExt.Polar( combinedPoints, 0, halfWallWidth );
                outputPoints.Add( combinedPoints );
                outputPoints.Add( outputPoints[7] );
                combinedPoints = GeomExt.Polar( basePointFour, Angles.radians090, halfWallWidth );
                combinedPoints = GeomExt.Polar( combinedPoints, Angles.radians180, halfWallWidth );
                outputPoints.Add( combinedPoints );
                outputPoints.Add( outputPoints[9] );
                // The last four entries close both loops, linking 9 back to 0 and 11 back to 2.
                // This brings the list to exactly the 16 points WorldDraw checks for.
                outputPoints.Add( outputPoints[0] );
                outputPoints.Add( outputPoints[11] );
                outputPoints.Add( outputPoints[2] );
                return outputPoints;
            }catch(acadRuntime.Exception e) {
				System.Windows.Forms.MessageBox.Show(
					e.ToString() + Environment.NewLine + e.Message, "Debug - getPoints 3");
                return null;
            }catch(Exception e) {
				System.Windows.Forms.MessageBox.Show(
					e.ToString() + Environment.NewLine + e.Message, "Debug - getPoints 3");
                return null;
            }
        }
    
    }
}
