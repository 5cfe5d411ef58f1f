using System;
using System.Windows.Forms;
using System.Linq;

using Autodesk.AutoCAD.ApplicationServices;
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.EditorInput;
using Autodesk.AutoCAD.Geometry;

using aCommon;
using Autodesk.AutoCAD.Runtime;

namespace dordeLin
{
    /// <summary>
    /// Jig that drags an opening block along a wall. Position is snapped onto one of the two wall
    /// lines in Update, while Sampler shifts the cursor point by the chosen corner so that corner,
    /// not the block origin, follows the cursor.
    /// </summary>
    internal class OpeningJig : EntityJig
    {
        /* This jig is used for selecting the location and orientation of an opening block placed on a wall.
        The jig can toggle 4 options for corner alignment and allow swing door alignment iteration if it can */

        //static and public variables
        private static OpeningJig currentJig;
        /// <summary>
        /// Cursor-derived point that Update snaps onto a wall line; it starts at the origin until
        /// the first sample arrives.
        /// </summary>
        public Point3d newJigPosition;

        //private variables
        private Document acActiveDoc;
        private Editor acActiveDocEd;
        private string insertionPointKeyword = "\nInsertion point";
        private string swingKeyword = "Swing(Spacebar)";
        private string cornerKeyword = "ChangeCorner(TabKey)";

        private double openingWidth;        //width of the block window or door
        private double wallWidth;           //wall width
        private double angleBtwWalls;               //angle between walls
        private Line selectedWallLine;              //wall that the opening is to be placed on
        private Line otherWallLine;                 //the other wall under the opening
        /// <summary>
        /// Four offset vectors, one per block corner; the constructor moves them into the current
        /// UCS and MoveOffsetIndex steps through them one at a time.
        /// </summary>
        private Vector3d[] cornerVectors;           //jig offset vectors
        private bool allowSwingChange;              //whether a door can rotate swing between walls
        private int cornerVectorsIndex;             //index of offset vectors
        /// <summary>
        /// Always kept in 0..3 by iterateDoorCounter, and each value shows exactly one of the four
        /// swing outlines in doorEntityHideUnhide.
        /// </summary>
        private int doorCounter;                    //counter to iterate possible door swings
        /// <summary>
        /// Set by iterateDoorSwing and cleared by Update once the swing visibility has been
        /// redrawn; while it is set, Sampler leaves newJigPosition unchanged.
        /// </summary>
        private bool updateDoorSwing;               //triggers updating of door swing

        public OpeningJig(Document _acActiveDoc, BlockReference br, double _openingWidth, double _wallWidth, double _angleBtwWalls,
            Line _selectedWallLine, Line _otherWallLine, Vector3d[] _cornerVectors, bool _allowSwingChange) : base(br)
        {
            acActiveDoc = _acActiveDoc;
            openingWidth = _openingWidth;
            wallWidth = _wallWidth;
            angleBtwWalls = _angleBtwWalls;
            selectedWallLine = _selectedWallLine;
            otherWallLine = _otherWallLine;
            cornerVectors = _cornerVectors;
            allowSwingChange = _allowSwingChange;

            acActiveDocEd = acActiveDoc.Editor;
            newJigPosition = Point3d.Origin;

            //update the opening block's entity transformation matrix
            Matrix3d ucs = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor.CurrentUserCoordinateSystem;
            // Post-multiplies by the UCS origin displacement, so the block is rotated into the UCS
            // and also shifted by its origin before the drag starts.
            ucs = ucs.PostMultiplyBy(Matrix3d.Displacement(ucs.Translation));
            Entity.TransformBy(ucs);

            //determines initial vector offset index
            if (angleBtwWalls > Methods.rad180)
            {
                // For a reflex angle between walls, the starting corner is index 2, which makes
                // Update snap to the other wall line first.
                cornerVectorsIndex = 2;
            }
            else
            {
                cornerVectorsIndex = 0;
            }

            //update current user coordinate system of offset corner vectors
            for (int i = 0; i < cornerVectors.Length; i++)
            {
                // These must be transformed by the same matrix as the block, or the corner offsets
                // point the wrong way in a rotated UCS.
                cornerVectors[i] = cornerVectors[i].TransformBy(ucs);
            }

            //prepare jig for message filtering
            messageFilter = new JigMessageFilter();
            // Tab and Space have to be caught here, before the editor sees them; otherwise they
            // act as Enter and end the prompt. Cleanup must be called once the drag ends, or the
            // filter keeps swallowing those keys.
            System.Windows.Forms.Application.AddMessageFilter(messageFilter);
            // Kept static because the message filter is a nested class with no reference to this
            // instance, so it reaches the jig through this field.
            currentJig = this;

            //determines visibilities of possible door swing block reference entity
            doorCounter = 0;
            if (allowSwingChange)
            {
                // Shows only the swing that matches counter 0 (lower left) and hides the others
                // before the first frame is drawn.
                doorEntityHideUnhide();
            }

            //turn off ortho mode because it interferes with jig movement
            aCommon.SysVarsSet.setOrthoModeOff();

            //turns on forced to pick mode - aka can only jig to entities
            acActiveDocEd.PointMonitor += new PointMonitorEventHandler(ed_PointMonitor);
            // Forced pick keeps the point monitor live during the drag; ortho mode was switched
            // off just above because it would bend the snapped position.
            acActiveDocEd.TurnForcedPickOn();
        }

        //define Block Reference entity
        public new BlockReference Entity
        {
            get { return base.Entity as BlockReference; }
        }

        //update method here is called by jig's sample method
        protected override bool Update()
        {
            //check wall angle direction
            if (selectedWallLine.Angle < Methods.rad090 || selectedWallLine.Angle >= Methods.rad270)
            {
                //check wall angle
                if (angleBtwWalls < Methods.rad180)
                {
                    //check corner index
                    if (cornerVectorsIndex == 0 || cornerVectorsIndex == 1)
                    {
                        // Indices 0 and 1 are corners on the selected wall, so the point is
                        // projected onto that line (extended, because of the true argument).
                        // Indices 2 and 3 project onto the other wall instead and are offset by
                        // wallWidth so the insertion point stays on the selected-wall side. Which
                        // wall gets the offset flips with the wall direction and with whether the
                        // angle is reflex.
                        Entity.Position = selectedWallLine.GetClosestPointTo(newJigPosition, true);                        
                    }
                    else
                    {
                        Point3d tempPoint = otherWallLine.GetClosestPointTo(newJigPosition, true);
                        // Steps back across the wall thickness. For example, with angleBtwWalls =
                        // 90° and wallWidth = 6, the point moves 6 units along 270°.
                        tempPoint = tempPoint.Polar(angleBtwWalls + Methods.rad180, wallWidth);
                        Entity.Position = tempPoint;
                    }
                }
                else
                {
                    if (cornerVectorsIndex == 0 || cornerVectorsIndex == 1)
                    {
                        Point3d tempPoint = selectedWallLine.GetClosestPointTo(newJigPosition, true);
                        tempPoint = tempPoint.Polar(angleBtwWalls, wallWidth);
                        Entity.Position = tempPoint;
                    }
                    else
                    {
                        Entity.Position = otherWallLine.GetClosestPointTo(newJigPosition, true);
                    }
                }
            }
            else
            {
                if (angleBtwWalls < Methods.rad180)
                {
                    if (cornerVectorsIndex == 0 || cornerVectorsIndex == 1)
                    {
                        Point3d tempPoint = selectedWallLine.GetClosestPointTo(newJigPosition, true);
                        tempPoint = tempPoint.Polar(angleBtwWalls, wallWidth);
                        Entity.Position = tempPoint;
                    }
                    else
                    {
                        Entity.Position = otherWallLine.GetClosestPointTo(newJigPosition, true);
                    }
                }
                else
                {
                    if (cornerVectorsIndex == 0 || cornerVectorsIndex == 1)
                    {
                        Entity.Position = selectedWallLine.GetClosestPointTo(newJigPosition, true);
                    }
                    else
                    {
                        Point3d tempPoint = otherWallLine.GetClosestPointTo(newJigPosition, true);
                        tempPoint = tempPoint.Polar(angleBtwWalls + Methods.rad180, wallWidth);
                        Entity.Position = tempPoint;
                    }
                }
            }

            //update door swing block visibility if true
            if (allowSwingChange && updateDoorSwing)
            {
                // Visibility changes are made here, inside the sampling loop, rather than in the
                // key handler, so they happen after the position update for this frame.
                currentJig.doorEntityHideUnhide();
                updateDoorSwing = false;
            }
            return true;
        }

        //jig sampler method
        protected override SamplerStatus Sampler(JigPrompts prompts)
        {
            //setup the point options
            JigPromptPointOptions jigOpts = new JigPromptPointOptions(insertionPointKeyword);
            // NullResponseAccepted lets Enter or right-click end the drag without picking a point,
            // and Run then returns that status unchanged.
            jigOpts.UserInputControls = (UserInputControls.GovernedByUCSDetect | UserInputControls.GovernedByOrthoMode
                | UserInputControls.NullResponseAccepted | UserInputControls.NoZeroResponseAccepted | UserInputControls.Accept3dCoordinates);
            jigOpts.AppendKeywordsToMessage = true;

            //add in optional keywords if the opening is to change swing orientation
            if (allowSwingChange)
            {
                // The keyword string is compared literally below, so the text added here and the
                // text tested there must stay identical.
                jigOpts.Keywords.Add(swingKeyword);
            }
            jigOpts.Keywords.Add(cornerKeyword);

            //run a jig prompt for points with the specified options
            PromptPointResult res = prompts.AcquirePoint(jigOpts);

            //check for cancel out status
            if (res.Status == PromptStatus.Cancel)
            {
                return SamplerStatus.Cancel;
            }
            if (res.Status == PromptStatus.Keyword)
            {
                // Since we've explicitly added the keyword to the message,
                // we need to test for it here
                if (res.StringResult.Equals(swingKeyword))
                {
                    //iterate through door swings in the jig
                    iterateDoorSwing();
                }
                else if (res.StringResult.Equals(cornerKeyword))
                {
                    //iterate through the offset index
                    currentJig.MoveOffsetIndex();
                }
            }
            //checks if a door swing is to be updated
            if (!updateDoorSwing)
            {
                //calculate an offset point for a corner that is offset from the new jig position
                Point3d offPoint = new Point3d();
                // Builds the offset from the block origin to the chosen corner in the block's own
                // frame. Indices 1 and 2 step back by the opening width along the rotation;
                // indices 2 and 3 step by wallWidth at 90° to it. For example, index 2 with
                // rotation 0, width 36 and wall 6 gives (-36, 6).
                if (cornerVectorsIndex == 1 || cornerVectorsIndex == 2)
                {
                    offPoint = offPoint.Polar(Entity.Rotation, -openingWidth);
                }
                if (cornerVectorsIndex == 2 || cornerVectorsIndex == 3)
                {
                    offPoint = offPoint.Polar(Entity.Rotation + Methods.rad090, wallWidth);
                }

                //the offset difference between the opening block's local insertion point an the chosen vertex
                Vector3d difOffsetVector = offPoint.GetAsVector();

                //calculate new jig position
                offPoint = res.Value.Add(difOffsetVector);

                //check to see if the jig position has been moved
                if (newJigPosition == offPoint)
                {
                    // Returning NoChange skips the redraw when the cursor has not moved; after a
                    // Tab press, the forced cursor move below still triggers a fresh sample.
                    return SamplerStatus.NoChange;
                }
                newJigPosition = offPoint;
            }
            return SamplerStatus.OK;
        }

        //point monitor attached while the jig runs
        private static void ed_PointMonitor(System.Object sender, PointMonitorEventArgs e)
        {
            // Reads the picked entities and the active snap mask, but neither value has any effect
            // on the jig.
            FullSubentityPath[] picks = e.Context.GetPickedEntities();

            //find out which object snap is in effect
            ObjectSnapMasks snapMask = e.Context.ObjectSnapMask;
            if (snapMask > 0)
            {
            }
        }

        //function to run the jig method
        public PromptStatus Run()
        {
            var docMgr = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager;
            Document doc = docMgr.MdiActiveDocument;
            Editor ed = doc.Editor;
            PromptResult pr = ed.Drag(this);
            return pr.Status;
        }

        //function to iterate offset vector index
        public void MoveOffsetIndex()
        {
            cornerVectorsIndex = (cornerVectorsIndex + 1) % cornerVectors.Count();
        }

        //function for iterating the door swing counter which is used in the hide/unhide routine
        public void iterateDoorCounter()
        {
            doorCounter = (doorCounter + 1) % 4;
        }
        
        //function that iterates the door swing orientation for alignment
        //it only hides and unhides the door swing so that no entities are removed and created
        public void iterateDoorSwing()
        {
            // Ignored for windows and for doors without swing variants, so a Space press leaves
            // the state untouched.
            if (!allowSwingChange)
            {
                return;
            }
            iterateDoorCounter();
            updateDoorSwing = true; // indicate an update is needed
        }

        //function to clean up jig's message filter and remove it
        public void Cleanup()
        {
            System.Windows.Forms.Application.RemoveMessageFilter(messageFilter);
        }

        //function to hide and unhide door swing in a jig
        private void doorEntityHideUnhide()
        {
            // loop through the block's entities, use their xdata to determine the door's type
            // then compare the type with the set index to determine whether to hide or unhide
            using (Autodesk.AutoCAD.DatabaseServices.Transaction acTrans = acActiveDoc.TransactionManager.StartTransaction())
            {
                //get block reference
                BlockReference tempBr = Entity;

                //cycle through entities in block reference
                foreach (ObjectId id in (BlockTableRecord)acTrans.GetObject(tempBr.BlockTableRecord, OpenMode.ForRead))
                {
                    //get xdata from id
                    string doorSwing = getDoorSwing(id);
                    
                    //hide or unhide depending on door swing
                    if (doorSwing != null)
                    {
                        //upper left
                        if (doorSwing == DoorClass.xDataDoorUL)
                        {
                            // Mapping of counter to visible swing: 0 lower left, 1 lower right, 2
                            // upper right, 3 upper left. This sets the order in which Space cycles
                            // the swings.
                            if (currentJig.doorCounter == 3)
                            {
                                setDoorSwingVisibility(acTrans, id, true);
                            }
                            else
                            {
                                setDoorSwingVisibility(acTrans, id, false);
                            }
                        }
                        //upper right
                        else if (doorSwing == DoorClass.xDataDoorUR)
                        {
                            if (currentJig.doorCounter == 2)
                            {
                                setDoorSwingVisibility(acTrans, id, true);
                            }
                            else
                            {
                                setDoorSwingVisibility(acTrans, id, false);
                            }
                        }
                        //lower left
                        else if (doorSwing == DoorClass.xDataDoorLL)
                        {
                            if (currentJig.doorCounter == 0)
                            {
                                setDoorSwingVisibility(acTrans, id, true);
                            }
                            else
                            {
                                setDoorSwingVisibility(acTrans, id, false);
                            }
                        }
                        //lower right
                        else if (doorSwing == DoorClass.xDataDoorLR)
                        {
                            if (currentJig.doorCounter == 1)
                            {
                                setDoorSwingVisibility(acTrans, id, true);
                            }
                            else
                            {
                                setDoorSwingVisibility(acTrans, id, false);
                            }
                        }
                    }
                }
                //commit transaction to release memory and save changes
                acTrans.Commit();
            }
        }

        //function to get the door swing xdata
        public static string getDoorSwing(ObjectId id)
        {
            // Returns the first string (group 1000) in this application's xdata, or null when the
            // entity has no such xdata. Entities without it are left as they are by the caller.
            ResultBuffer rb = dictionaryTools.Methods.GetXData(id, Commands.psDrawDoorsSoftwareName);
            if (rb != null)
            {
                foreach (TypedValue tv in rb)
                {
                    if (tv.TypeCode == (int)DxfCode.ExtendedDataAsciiString)
                    {
                        return tv.Value.ToString();
                    }
                }
            }
            return null;
        }

        //function to set the visibility of a door swing
        public static void setDoorSwingVisibility(Transaction acTrans, ObjectId id, bool visible)
        {
            // The cast assumes every entity carrying door-swing xdata is a Polyline2d; any other
            // type throws here.
            Polyline2d pline2d = (Polyline2d)acTrans.GetObject(id, OpenMode.ForRead);
            if (pline2d.Visible != visible)
            {
                // The entity is only opened for write when its visibility actually changes, which
                // avoids needless modifications on every redraw.
                pline2d.UpgradeOpen();
                pline2d.Highlight();
                pline2d.Visible = visible;
            }
        }

        //class and method for opening jig's message filtering
        private JigMessageFilter messageFilter;
        private class JigMessageFilter : System.Windows.Forms.IMessageFilter
        {
            public bool PreFilterMessage(ref System.Windows.Forms.Message m)
            {
                //where 'WM_KEYDOWN = 256;', interrupts key messages - messages number 256
                if (m.Msg == WM_KEYDOWN)
                {
                    //Move offset index if tab key pressed - index = 9
                    if ((int)m.WParam == (int)System.Windows.Forms.Keys.Tab)
                    {
                        currentJig.MoveOffsetIndex();
                        // Writing the cursor back to its own position raises a mouse move, which
                        // makes the jig sample again so the new corner or swing shows without the
                        // user moving the mouse.
                        System.Windows.Forms.Cursor.Position = System.Windows.Forms.Cursor.Position;
                        // Returning true consumes the key so the command line never receives it.
                        return true;
                    }

                    //Iterate door swing if space key is pressed -index = 32
                    else if ((int)m.WParam == (int)System.Windows.Forms.Keys.Space)
                    {
                        currentJig.iterateDoorSwing();
                        System.Windows.Forms.Cursor.Position = System.Windows.Forms.Cursor.Position;
                        return true;
                    }
                }
                return false;
            }

            private int WM_KEYDOWN = 256;
        }
    }
    
}
