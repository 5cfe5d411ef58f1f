/*
 * Drags an existing block reference to a new point and carries its attributes along. Sampler reads
 * the cursor and records the picked point; WorldDraw moves the block there, places each attribute
 * from its AttInfo entry and draws the block. Attributes are opened and changed through the
 * caller's transaction, so their new positions are kept or dropped with it. Every attribute of the
 * block needs an entry in the dictionary, keyed by its ObjectId.
 */
using System;
using System.Collections.Generic;
using Autodesk.AutoCAD.ApplicationServices;
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.EditorInput;
using Autodesk.AutoCAD.Geometry;
using Autodesk.AutoCAD.GraphicsInterface;
using Autodesk.AutoCAD.Runtime;

namespace prideRa
{
    class BlockMoveJig : DrawJig
    {
        Transaction acTrans;
        BlockReference blkRef;
        /// <summary>
        /// Per-attribute data keyed by attribute ObjectId; WorldDraw reads only the ecsPt field of
        /// each entry.
        /// </summary>
        Dictionary<ObjectId, AttInfo> dictAttInfo;
        Point3d currentPosition;
        Vector2d currentVector;

        public BlockMoveJig(Transaction _acTrans, BlockReference _blkRef, Point3d _basePoint, 
                            Dictionary<ObjectId, AttInfo> _dictAttInfo)
        {
            acTrans = _acTrans;
            blkRef = _blkRef;
            dictAttInfo = _dictAttInfo;
            currentPosition = _basePoint;
            currentVector = new Vector2d(0.0, 0.0);
        }

        protected override SamplerStatus Sampler(JigPrompts prompts)
        {
            JigPromptPointOptions jigOpts = new JigPromptPointOptions("Select new point: ");
            jigOpts.UserInputControls = UserInputControls.Accept3dCoordinates;

            PromptPointResult acPPR = prompts.AcquirePoint(jigOpts);
            // Any status other than OK ends the drag, not just a user cancel.
            if (acPPR.Status != PromptStatus.OK)
            {
                return SamplerStatus.Cancel;
            }

            // If nothing changed, return "no change"
            if (acPPR.Value.IsEqualTo(currentPosition, new Tolerance(0.1, 0.1)))
                return SamplerStatus.NoChange;

            // Points within 0.1 of the last one count as unchanged, so a move from (0,0,0) to
            // (0.05,0,0) returns NoChange and nothing is redrawn.
            Vector3d moveVector = currentPosition.GetVectorTo(acPPR.Value);
            currentVector = new Vector2d(moveVector.X, moveVector.Y);
            currentPosition = acPPR.Value;

            return SamplerStatus.OK;
        }

        protected override bool WorldDraw(WorldDraw draw)
        {
            try
            {
                //* Reset the jigged block's position */
                blkRef.Position = currentPosition;
                //* Reset attributes' position */
                if (blkRef.AttributeCollection.Count > 0)
                {
                    foreach (ObjectId id in blkRef.AttributeCollection)
                    {
                        AttributeReference attRef = (AttributeReference)acTrans.GetObject(id, OpenMode.ForRead);
                        if (attRef != null)
                        {
                            if (!attRef.IsWriteEnabled)
                                attRef.UpgradeOpen();
                            // A missing key throws here, and the catch turns that into a false
                            // return, the same as any other failure.
                            AttInfo attInfo = dictAttInfo[attRef.ObjectId];
                            // Each attribute sits at the block position minus its ecsPt, so with
                            // the block at (10,5,0) and ecsPt (2,1,0) it lands at (8,4,0).
                            attRef.Position = blkRef.Position.Subtract(new Vector3d(attInfo.ecsPt.X, attInfo.ecsPt.Y, attInfo.ecsPt.Z));

                            if (attInfo.IsAligned)
                            {
                                //Get aligned text position point properly
                                attRef.AlignmentPoint = blkRef.Position.Subtract(new Vector3d(attInfo.ecsPt.X, attInfo.ecsPt.Y, attInfo.ecsPt.Z));
                                attRef.AdjustAlignment(attRef.Database);
                            }
                        }
                    }
                }
                draw.Geometry.Draw(blkRef);
            }
            catch (System.Exception)
            {
                return false;
            }
            return true;
        }
    }
}
