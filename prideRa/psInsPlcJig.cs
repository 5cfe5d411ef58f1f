/*
 * Places a block reference interactively and keeps its attributes in step with it. AttInfo stores
 * one attribute's position and alignment point in block-definition space, and BlockJig uses a
 * dictionary of these keyed by attribute ObjectId. Run starts the drag. Each cursor sample sets
 * newJigPosition, optionally shifted by one of several offset vectors, and Update moves the block
 * there and maps each stored attribute point through the block transform. A Windows message filter
 * lets Space or Tab step through the offset vectors during the drag.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using Autodesk.AutoCAD.ApplicationServices;
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.Internal;
using Autodesk.AutoCAD.EditorInput;
using Autodesk.AutoCAD.Geometry;
using Autodesk.AutoCAD.Runtime;
using Autodesk.AutoCAD.GraphicsInterface;
using Application = Autodesk.AutoCAD.ApplicationServices.Application;
using Autodesk.AutoCAD.Colors;
using System.Linq;
using aCommon;

namespace prideRa
{
    public class AttInfo
    {
        /// <summary>
        /// Read by BlockMoveJig, which subtracts it from the block position; the constructor does
        /// not set it.
        /// </summary>
        public Autodesk.AutoCAD.Geometry.Point3d ecsPt;
        private Autodesk.AutoCAD.Geometry.Point3d _pos;
        private Autodesk.AutoCAD.Geometry.Point3d _aln;
        private bool _aligned;

        public AttInfo(Autodesk.AutoCAD.Geometry.Point3d pos, Autodesk.AutoCAD.Geometry.Point3d aln, bool aligned)
        {
            _pos = pos;
            _aln = aln;
            _aligned = aligned;
        }

        /// <summary>
        /// BlockJig.Update treats Position and Alignment as block-space points and maps them into
        /// the drawing through BlockTransform.
        /// </summary>
        public Point3d Position { get { return _pos; } set { _pos = value; } }
        public Point3d Alignment { get { return _aln; } set { _aln = value; } }
        public bool IsAligned { get { return _aligned; } set { _aligned = value; } }
    }

    class BlockJig : EntityJig
    {
        public static readonly bool dev = psCommon.registry.pmDebugMessagesValueGet();
        /// <summary>
        /// Static so the nested message filter, which holds no reference to the jig, can reach the
        /// instance being dragged; each new BlockJig replaces it.
        /// </summary>
        static BlockJig currentJig;
        public Point3d newJigPosition;
        int nodeVertexIndex;
        /// <summary>
        /// Offsets added to the picked point, one at a time, chosen by nodeVertexIndex.
        /// </summary>
        Vector3d[] nodeVectors;
        JigMessageFilter messageFilter;

        ///* -------------------------------- *///
        Dictionary<ObjectId, AttInfo> dictAttInfo; 
        Transaction acTrans;
        ///* -------------------------------- *///

        public BlockJig(Transaction _acTrans, BlockReference br, Dictionary<ObjectId, AttInfo> _dictAttInfo, Vector3d[] _nodeVectors)
            : base(br)
        {
            dictAttInfo = _dictAttInfo;
            acTrans = _acTrans;
            nodeVectors = _nodeVectors;
            newJigPosition = Point3d.Origin;
            // The block and the offset vectors are transformed by the current UCS matrix composed
            // with a displacement by that matrix's own translation. Vectors ignore translation, so
            // only the UCS rotation and scale change them.
            Matrix3d moveToWcs = Application.DocumentManager.MdiActiveDocument.Editor.CurrentUserCoordinateSystem;
            moveToWcs = moveToWcs.PostMultiplyBy(Matrix3d.Displacement(moveToWcs.Translation));
            Entity.TransformBy(moveToWcs);
            nodeVertexIndex = 0;
            if (nodeVectors != null && nodeVectors.Length > 0)
            {
                for (int i = 0; i < nodeVectors.Length; i++)
                {
                    nodeVectors[i] = nodeVectors[i].TransformBy(moveToWcs);
                }
            }
            messageFilter = new JigMessageFilter();
            // The filter added here is removed in Cleanup.
            System.Windows.Forms.Application.AddMessageFilter(messageFilter);
            currentJig = this;
        }

        /// <summary>
        /// Hides the base property and returns the jigged entity already cast to BlockReference.
        /// </summary>
        public new BlockReference Entity { get { return base.Entity as BlockReference; } }


        protected override bool Update()
        {
            //* Reset the jigged block's position
            Entity.Position = newJigPosition;            //set position of the block to be inserted
            //* Reset attributes' position */
            if (Entity.AttributeCollection.Count > 0)
            {
                // Attributes without a dictionary entry stay where they are, and in debug mode the
                // missing key is printed.
                foreach (ObjectId id in Entity.AttributeCollection)
                {
                    AttributeReference attRef = (AttributeReference)acTrans.GetObject(id, OpenMode.ForRead);
                    if (attRef != null && dictAttInfo.ContainsKey(attRef.ObjectId))
                    {
                        attRef.UpgradeOpen();
                        AttInfo attInfo = dictAttInfo[attRef.ObjectId];
                        // With an unrotated, unscaled block at (10,5,0), a stored point of (2,1,0)
                        // becomes (12,6,0).
                        attRef.Position = attInfo.Position.TransformBy(Entity.BlockTransform);
                        
                        if (attInfo.IsAligned)
                        {
                            //Get aligned text position point properly
                            attRef.AlignmentPoint = attInfo.Alignment.TransformBy(Entity.BlockTransform);
                        }
                        //may have mtext attributes, which need this operation
                        if (attRef.IsMTextAttribute)
                        {
                            attRef.UpdateMTextAttribute();
                        }
                    }
                    else
                    {
                        //* * * dbg * * *
                        if (dev) aCommon.Methods.pln(string.Format("Attribute Key Not Found: {0}", attRef.ObjectId.ToString()));
                    }
                }
            }
            return true;
        }

        protected override SamplerStatus Sampler(JigPrompts prompts)
        {
            //promts
            JigPromptPointOptions pointOpts = new JigPromptPointOptions("\nInsertion point");
            pointOpts.UserInputControls = UserInputControls.Accept3dCoordinates |
                                          UserInputControls.NullResponseAccepted |
                                          UserInputControls.NoZeroResponseAccepted |
                                          UserInputControls.GovernedByOrthoMode;
            PromptPointResult result = prompts.AcquirePoint(pointOpts);

            // Only Cancel ends the drag, and Cleanup removes the key filter first.
            if (result.Status == PromptStatus.Cancel)
            {
                Cleanup();
                return SamplerStatus.Cancel;
            }

            //*Test for new position
            if (nodeVectors != null && nodeVectors.Length > 0)
            {
                // Picking (100,50,0) with offset (-5,0,0) puts the block at (95,50,0). The exact
                // == test means any movement counts as a change. The raw picked point, without the
                // offset, is what gets saved in insertPn.rotationBasePoint.
                Point3d newP = result.Value.Add(nodeVectors[nodeVertexIndex]);
                if (newJigPosition == newP) return SamplerStatus.NoChange;
                newJigPosition = newP;
            }
            else
            {
                if (newJigPosition == result.Value) return SamplerStatus.NoChange;
                newJigPosition = result.Value;
            }
            //saving point to rotate block about
            insertPn.rotationBasePoint = result.Value;
            return SamplerStatus.OK;
        }
        //Starts the jig.
        public PromptStatus Run()
        {
            return Application.DocumentManager.MdiActiveDocument.Editor.Drag(this).Status;
        }

        public void MoveOffsetIndex()
        {
            if (nodeVectors != null && nodeVectors.Length > 0)
            {
                // The prefix increment and modulo cycle the index, so with three vectors it goes
                // 0, 1, 2, 0; with no vectors nothing changes.
                nodeVertexIndex = ++nodeVertexIndex % nodeVectors.Count();
            }
        }

        public void Cleanup()
        {
            // Removes the key filter, ends the prompt line and posts a fresh command prompt.
            System.Windows.Forms.Application.RemoveMessageFilter(messageFilter);
            Application.DocumentManager.MdiActiveDocument.Editor.WriteMessage("\n");
            Autodesk.AutoCAD.Internal.Utils.PostCommandPrompt();
        }

        class JigMessageFilter : IMessageFilter
        {
            private int WM_KEYDOWN = 0x0100;

            public bool PreFilterMessage(ref Message m)
            {
                // Matches WM_KEYDOWN for key code 32 (Space) or Tab; all other messages pass
                // through.
                if (m.Msg == WM_KEYDOWN &&
                    (m.WParam.ToInt32() == 32 || m.WParam.ToInt32() == (int)System.Windows.Forms.Keys.Tab))
                {
                    // Returning true swallows the key so AutoCAD never receives it. Reassigning
                    // the cursor position lets the jig pick up the new offset without a real mouse
                    // move.
                    currentJig.MoveOffsetIndex();
                    //just need the cursor to move
                    Cursor.Position = Cursor.Position;
                    return true;
                }
                return false;
            }
        } 

        /*******************************************************
          Using AttributCollection, we can get to the actual attribute
          and thence to its current position.
          Its position relative to the block's position point in
          Block Jig Class can then be worked out and saved at 
          insertion time so that when the block moves in the jig
          the text moves with it.
          There is now nothing to compensate for and the text doesn't
          end up continually accumulatinng the block position as it moves
          around.
        *******************************************************/
    }
}
