/*
 * Gives a picked block reference a see-through look: the reference is hidden and a new reference
 * to a filtered copy of its block, whose entities are set to a glass-like material, is inserted in
 * its place. A restore routine erases those copies again. thruViewMethod first makes sure the
 * material exists through createMaterialPsClear and createPsClearMaterialMap, then loops over
 * picks, using blockClone to build each copy definition and existBlockClone so that a definition
 * is built only once. Copies are tied to originals only by name, the block name plus cloneSuffix,
 * and thruViewRestoreMethod finds the references it erases by that same suffix. Every method works
 * on the active document's database.
 */
using Autodesk.AutoCAD.ApplicationServices;
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.EditorInput;
using Autodesk.AutoCAD.Geometry;
using Autodesk.AutoCAD.Colors;
using Autodesk.AutoCAD.GraphicsInterface;
using Autodesk.AutoCAD.GraphicsSystem;
using Autodesk.AutoCAD.Runtime;
using System;

using aCommon;

namespace prideRa
{
    /// <summary>
    /// Holds only static state and methods, so the settings below are shared by every call in the
    /// session.
    /// </summary>
    public class ThruView
    {
        /// <summary>
        /// Name that is looked up and assigned to entities. createMaterialPsClear writes the same
        /// name as a literal, so the two must stay equal for the existence check to find the
        /// created material.
        /// </summary>
        static string materialName = "psClear";
        /// <summary>
        /// Appended to a block name to form the copy's definition name, e.g. block "Pump" gets copy
        /// "Pump-PsWoAttsAndPnts". The restore routine erases any reference whose name ends with
        /// it.
        /// </summary>
        static string cloneSuffix = "-PsWoAttsAndPnts";
        /// <summary>
        /// Used only when the material is first created, so changing it has no effect on a drawing
        /// that already holds the material.
        /// </summary>
        public static double materialOpacity = 0.1;     /* 0.10*/
        /// <summary>
        /// Like the opacity, read only when the material does not exist yet.
        /// </summary>
        public static double materialReflectivity = 0.8; /* 0.80*/
        
        
        
        #region thruViewMethod
        /// <summary>
        /// Repeats the pick until the prompt returns anything but OK. Each successful pick runs in
        /// its own document lock and transaction and is committed on its own.
        /// </summary>
        public static void thruViewMethod()
        {
            // The material is created at most once per drawing and is then reused as it stands.
            if (!existMaterial(materialName))
            {
                createMaterialPsClear(materialOpacity, materialReflectivity);
            }
            
            
            
            Document doc = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument;
            Editor ed = doc.Editor;
            Database db = doc.Database;
            // Requests the REALISTIC visual style through the aCommon helper, so that the
            // material's transparency is drawn.
            CommandLine.Command("VSCURRENT", "REALISTIC");
            
            
            // Stays true while picks succeed. Escape, an empty Enter or any other non-OK status
            // ends the loop.
            bool exitFlag = true;
            do
            {
                PromptEntityOptions peo = new PromptEntityOptions("\nSelect ProjectSymbol: ");
                PromptEntityResult per = ed.GetEntity(peo);
                
                if (per.Status == PromptStatus.OK)
                {
                    using (DocumentLock docLock = doc.LockDocument())
                    {
                        using (Transaction acTrans = doc.TransactionManager.StartTransaction())
                        {
                            // The block table is opened for write because blockClone adds new
                            // records to it.
                            BlockTable acBlkTbl;

                            //-- Open the Block table for write
                            acBlkTbl = (BlockTable)acTrans.GetObject(db.BlockTableId, OpenMode.ForWrite);
                            
                            //-- Open the instance block reference object
                            BlockReference refobj = acTrans.GetObject(per.ObjectId, OpenMode.ForWrite) as BlockReference;
                            // A pick that is not a block reference changes nothing, and the empty
                            // transaction is still committed.
                            if (refobj != null)
                            {
                                // The original is hidden rather than erased, so the restore
                                // routine can show it again.
                                if (refobj.Visible == true)
                                { refobj.Visible = false; }
                                string tempName = refobj.Name + cloneSuffix;
                                // A second pick of another "Pump" reference finds
                                // "Pump-PsWoAttsAndPnts" already present and reuses that
                                // definition instead of cloning again.
                                if (existBlockClone(refobj, cloneSuffix) == false)
                                { blockClone(db, acBlkTbl, acTrans, refobj, tempName); }
                                if (acBlkTbl.Has(tempName) == true)
                                {
                                    BlockTableRecord acBlkTblRec2;
                                    acBlkTblRec2 = acTrans.GetObject(acBlkTbl[tempName], OpenMode.ForWrite) as BlockTableRecord;
                                    // The ids are collected first, so the references appended and
                                    // erased inside this loop do not change the sequence being
                                    // walked, and new references are not visited again.
                                    Autodesk.AutoCAD.DatabaseServices.ObjectIdCollection ids = GetAllObjectIdsInBlockDef(acBlkTblRec2.ObjectId);
                                    foreach (Autodesk.AutoCAD.DatabaseServices.ObjectId id in ids)
                                    {
                                        Entity enti = acTrans.GetObject(id, OpenMode.ForRead) as Entity;
                                        // Nested references are handled one level deep. Their copy
                                        // definitions get the material, but references inside
                                        // those definitions are left unchanged.
                                        if (enti.GetRXClass().DxfName == "INSERT")
                                        {
                                            BlockReference blr = acTrans.GetObject(id, OpenMode.ForWrite) as BlockReference;
                                            string refName = blr.Name + cloneSuffix;
                                            // A name that already ends in the suffix points at a
                                            // copy, as when a definition built on an earlier pick
                                            // is processed again, so that definition is used as it
                                            // is.
                                            if (blr.Name.EndsWith(cloneSuffix) == false)
                                            {
                                                if (existBlockClone(blr, cloneSuffix) == false)
                                                { blockClone(db, acBlkTbl, acTrans, blr, refName); }
                                            }
                                            else { refName = blr.Name; }
                                            // Looked up by name in the block table. The nested
                                            // copy was added earlier in this same transaction.
                                            BlockTableRecord acBlkTblRec3 = acTrans.GetObject(acBlkTbl[refName], OpenMode.ForRead) as BlockTableRecord;
                                            
                                            Autodesk.AutoCAD.DatabaseServices.ObjectIdCollection ids2 = GetAllObjectIdsInBlockDef(acBlkTblRec3.ObjectId);
                                            foreach (Autodesk.AutoCAD.DatabaseServices.ObjectId id2 in ids2)
                                            {
                                                Entity enti2 = acTrans.GetObject(id2, OpenMode.ForRead) as Entity;
                                                if (enti2.GetRXClass().DxfName != "INSERT")
                                                {
                                                    // Entities are opened for read and upgraded only
                                                    // when their material differs, so entities already
                                                    // set are not opened for write.
                                                    if (enti2.Material != materialName)
                                                    {
                                                        enti2.UpgradeOpen();
                                                        enti2.Material = materialName;
                                                    }
                                                }
                                            }
                                            // The nested reference is swapped for one that points
                                            // at the clone definition. Position, rotation and scale
                                            // are carried over, then the old reference is erased.
                                            BlockReference blr2 = new BlockReference(blr.Position,acBlkTblRec3.ObjectId);
                                            // The new reference must be in the database before its
                                            // properties are set. Only rotation and scale are
                                            // copied here, and the normal keeps its default.
                                            acBlkTblRec2.AppendEntity(blr2);
                                            acTrans.AddNewlyCreatedDBObject(blr2, true);
                                            blr2.Rotation = blr.Rotation;
                                            blr2.ScaleFactors = blr.ScaleFactors;
                                            // The old reference is erased last, so its position,
                                            // rotation and scale could still be read above.
                                            blr.Erase();
                                        }
                                        else
                                        {
                                            // Entities directly in the copy definition that are
                                            // not references get the material here.
                                            if (enti.Material != materialName)
                                            {
                                                enti.UpgradeOpen();
                                                enti.Material = materialName;
                                            }
                                        }
                                    }
                                    
                                    // The new reference to the clone goes into the current space
                                    // at the original's position, normal, rotation and scale.
                                    BlockTableRecord acBlkTblRec = acTrans.GetObject(acBlkTbl[tempName], OpenMode.ForRead) as BlockTableRecord;
                                    
                                    // The new reference goes into the current space, which need
                                    // not be the space that owns the picked original.
                                    BlockTableRecord acBlkTblRec4 = acTrans.GetObject(db.CurrentSpaceId, OpenMode.ForWrite) as BlockTableRecord;
                                    BlockReference blr3 = new BlockReference(refobj.Position,acBlkTblRec.ObjectId);
                                    acBlkTblRec4.AppendEntity(blr3);
                                    acTrans.AddNewlyCreatedDBObject(blr3, true);
                                    // Normal, rotation and scale are copied so that the copy lies
                                    // exactly over the hidden original.
                                    blr3.Normal = refobj.Normal;
                                    blr3.Rotation = refobj.Rotation;
                                    blr3.ScaleFactors = refobj.ScaleFactors;
                                }

                            }
                            // Committing per pick keeps earlier picks even if a later pick is
                            // cancelled.
                            acTrans.Commit();
                            

                        }
                    }

                }
                else
                {
                    // Ends the loop on the first failed or cancelled pick.
                    exitFlag = false;
                }

            }
            while (exitFlag == true);
        }
        #endregion
        #region create material
        /// <summary>
        /// Builds the material in memory first and adds it to the material dictionary only if no
        /// entry of that name exists yet.
        /// </summary>
        public static void createMaterialPsClear(double mocValue, double rflValue) //("PSCLEAR")
        {
            Document doc = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument;
            Database db = doc.Database;
            
            Autodesk.AutoCAD.GraphicsInterface.Mapper mpr = new Autodesk.AutoCAD.GraphicsInterface.Mapper(Projection.InheritProjection, Tiling.Tile, Tiling.Tile, AutoTransform.TransformObject, Matrix3d.Identity);
            Autodesk.AutoCAD.GraphicsInterface.ImageFileTexture ift = new Autodesk.AutoCAD.GraphicsInterface.ImageFileTexture();
            Autodesk.AutoCAD.GraphicsInterface.MaterialMap mp = new Autodesk.AutoCAD.GraphicsInterface.MaterialMap();
            // Near-white colour used with Override, so the material colour replaces the entity's
            // own colour for diffuse, specular and ambient.
            EntityColor cl = new EntityColor(250, 250, 250); //250,250,250
            MaterialColor mc = new MaterialColor(Method.Override, 1.0, cl);

            Autodesk.AutoCAD.GraphicsInterface.MaterialDiffuseComponent diffuse = new Autodesk.AutoCAD.GraphicsInterface.MaterialDiffuseComponent(mc, mp);
            // Specular component that reuses the same colour and the empty map, with a factor of
            // 1.0.
            Autodesk.AutoCAD.GraphicsInterface.MaterialSpecularComponent specular = new Autodesk.AutoCAD.GraphicsInterface.MaterialSpecularComponent(mc, mp, 1.0);                 /* The MoC*/
            // The opacity value comes from the caller; for the default of 0.1 the surface is
            // mostly see-through.
            Autodesk.AutoCAD.GraphicsInterface.MaterialOpacityComponent opacity = createPsClearMaterialMap(mocValue);
            // A refraction index of 1.5 is the usual value for glass.
            Autodesk.AutoCAD.GraphicsInterface.MaterialRefractionComponent refraction = new Autodesk.AutoCAD.GraphicsInterface.MaterialRefractionComponent(1.5, mp);


            Autodesk.AutoCAD.DatabaseServices.Material mat = new Autodesk.AutoCAD.DatabaseServices.Material();

            mat.Name = "psClear";
            mat.Description = "LanleVel PS material";
            mat.Diffuse = diffuse;
            mat.Specular = specular;
            mat.Refraction = refraction;
            // The reflectivity value comes from the caller, 0.8 by default.
            mat.Reflectivity = rflValue;
            mat.Reflection = mp;
            mat.Opacity = opacity;
            mat.Ambient = mc;
            mat.Bump = mp;
            mat.SelfIllumination = 0.0;
            // No self-illumination and a small translucence, so the look comes from opacity and
            // reflection.
            mat.Translucence = 0.1;

            ObjectId id = ObjectId.Null;

            // Start a transaction
            using (Transaction acTrans = doc.TransactionManager.StartTransaction())
            {
                ObjectId matId = ObjectId.Null;

                // An early return disposes the transaction without a commit, so nothing is added
                // to the database.
                if (existMaterial(mat.Name))
                { return; }

                // Open the Material dictionary for write
                using (DBDictionary materialDic = (DBDictionary)acTrans.GetObject(db.MaterialDictionaryId, OpenMode.ForWrite))
                {
                    // Keyed by the material's name. Registering the new object with the
                    // transaction afterwards completes its addition when the transaction commits.
                    materialDic.SetAt(mat.Name, mat);
                    acTrans.AddNewlyCreatedDBObject(mat, true);
                }

                // Save the new object to the database
                acTrans.Commit();
            }
            return;
        }
        #endregion
        #region getMaterialOpacityComponent
        /// <summary>
        /// The opacity map is empty, so the opacity is the uniform value mocValue instead of one
        /// read from a texture.
        /// </summary>
        public static MaterialOpacityComponent createPsClearMaterialMap(double mocValue)
        {
            MaterialMap mp3 = new MaterialMap();
            
            MaterialOpacityComponent opacity = new MaterialOpacityComponent(mocValue, mp3);
            
            return opacity;

        }
        #endregion
        #region utilities
        /// <summary>
        /// Returns true only when the dictionary has the name and the stored id is not null. The
        /// read-only transaction changes nothing.
        /// </summary>
        public static bool existMaterial(string matname)
        {

            Document doc = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument;
            Database db = doc.Database;
            bool targetExist = false;
            ObjectId id = ObjectId.Null;
            using (Transaction acTrans = doc.TransactionManager.StartTransaction())
            {
                // Open the Material dictionary for read
                using (DBDictionary materialDic = (DBDictionary)acTrans.GetObject(db.MaterialDictionaryId, OpenMode.ForRead))
                {
                    
                    if (materialDic.Contains(matname))
                    { id = materialDic.GetAt(matname); }
                    if (id != ObjectId.Null)
                    { targetExist = true;}
                    
                }
                acTrans.Commit();

            }
            return targetExist;
        }
        /// <summary>
        /// Returns ObjectId.Null when the dictionary has no entry of that name, so callers must
        /// test for it.
        /// </summary>
        public static ObjectId getMaterialID(string matname)
        {

            Document doc = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument;
            Database db = doc.Database;
            ObjectId id = ObjectId.Null;
            using (Transaction acTrans = doc.TransactionManager.StartTransaction())
            {
                // Open the Material dictionary for read
                using (DBDictionary materialDic = (DBDictionary)acTrans.GetObject(db.MaterialDictionaryId, OpenMode.ForRead))
                {

                    if (materialDic.Contains(matname))
                    { id = materialDic.GetAt(matname); }

                }
                acTrans.Commit();

            }
            return id;
        }
        /// <summary>
        /// Walks every non-layout record in the block table and compares its name exactly with
        /// blr.Name plus the suffix. Returns false for a null reference.
        /// </summary>
        public static bool existBlockClone(Autodesk.AutoCAD.DatabaseServices.BlockReference blr, string cloneSuffix) //("PSCLEAR")
        {
            Document doc = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument;
            Database db = doc.Database;
            bool result = false;
            // Start a transaction
            using (Transaction acTrans = doc.TransactionManager.StartTransaction())
            {
                if (blr != null)
                {
                    BlockTable acBlkTbl;

                    // Open the Block table for write
                    acBlkTbl = (BlockTable)acTrans.GetObject(db.BlockTableId, OpenMode.ForWrite);


                    foreach (ObjectId objId in acBlkTbl)
                    { 
                        BlockTableRecord bTableRec = (BlockTableRecord)
                            acTrans.GetObject(objId, OpenMode.ForRead, false);
                        // Layout records such as model space are skipped, so only ordinary block
                        // definitions can match.
                        if (bTableRec.IsLayout == false)
                        {
                            if ((blr.Name + cloneSuffix) == bTableRec.Name)
                            {
                                result = true;
                            }
                            
                            
                        }
                    }

                }
                // Commit the changes and dispose of the transaction
                acTrans.Commit();
            }
            return result;
        }
        #endregion
        #region block clone
        /// <summary>
        /// Expects acBlkTbl to be open for write and tr to be active. The new empty record is added
        /// first, and the filtered contents of the source definition are then cloned into it.
        /// </summary>
        public static void blockClone(Database acCurDb, BlockTable acBlkTbl, Transaction tr, BlockReference blockToBeCloned , string cloneName)
        {
            BlockTableRecord sourceBlock = tr.GetObject(blockToBeCloned.BlockTableRecord, OpenMode.ForRead) as BlockTableRecord;
            BlockTableRecord destBlock = new BlockTableRecord();
                              destBlock.Name= cloneName;
                              // The copy's base point is the origin, and the cloned entities keep
                              // their coordinates from the source definition.
                              destBlock.Origin = new Point3d(0, 0, 0);
                              acBlkTbl.Add(destBlock);
                              tr.AddNewlyCreatedDBObject(destBlock, true);
                                              
                              ObjectIdCollection ids = new ObjectIdCollection();
            foreach (ObjectId id in sourceBlock)
                             {Entity enti = tr.GetObject(id, OpenMode.ForRead) as Entity;
                              // Points, attribute definitions and polyface meshes are dropped. A
                              // nested reference is kept only if its name is longer than two
                              // characters and does not end in "2D" (case ignored), so "Valve" is
                              // kept while "Valve2d" and "AB" are dropped.
                              if (enti.GetRXClass().DxfName != "POINT")
                                 { if (enti.GetRXClass().DxfName != "ATTDEF")
                                      { if (enti.GetRXClass().DxfName != "INSERT")
                                             { if (enti as PolyFaceMesh == null)
                                                  {
                                                  ids.Add(id);
                                                  }
                                             }
                                         else
                                             { BlockReference blr2 = tr.GetObject(id, OpenMode.ForWrite) as BlockReference;

                                                if (blr2 != null)
                                                 { string s = blr2.Name;
                                                       if ((s.Length > 2) && (String.Compare(s.Substring(s.Length - 2), "2D", true) != 0))
                                                      { ids.Add(id); }
                                                 }
                                             }
                                      }
                                 
                                 }
                                 

                             }
                              IdMapping iMap = new IdMapping();
           
                              // Clones the kept entities into the current space first, without
                              // deferring id translation. They are moved into the new definition
                              // below.
                              acCurDb.DeepCloneObjects(ids, acCurDb.CurrentSpaceId,
                                                iMap, false);
                              
                              ObjectIdCollection ids2 = new ObjectIdCollection();
            // Only primary pairs, the entities named in ids, are moved. Secondary clones stay with
            // the owners they were cloned for.
            foreach (IdPair idPair in iMap)
                             { if (idPair.IsPrimary)
                                      { Entity entB = tr.GetObject(idPair.Value, OpenMode.ForRead) as Entity;
                                        if (entB != null)
                                          { ids2.Add(entB.ObjectId); }
                                      }
                              }
                              // Transfers ownership of the clones from the current space to the
                              // new definition, so they no longer appear in the drawing itself.
                              destBlock.AssumeOwnershipOf(ids2);
                              
        }
        /// <summary>
        /// Runs its own transaction on the block's database. Called inside an open transaction, it
        /// is nested there and sees uncommitted records such as a copy definition created moments
        /// before.
        /// </summary>
        public static ObjectIdCollection GetAllObjectIdsInBlockDef(ObjectId idBlockDef)
        {
            ObjectIdCollection objIds = new ObjectIdCollection();
            using (Transaction trans = idBlockDef.Database.TransactionManager.StartTransaction())
            {
                // Records already erased are not opened, and the ids are returned in the
                // definition's iteration order.
                foreach (ObjectId idEntity in (BlockTableRecord)trans.GetObject(idBlockDef, OpenMode.ForRead, false))
                {
                    objIds.Add(idEntity);
                }

                trans.Commit();
            }
            return objIds;
        }
        #endregion
        #region visualM
        /// <summary>
        /// Returns the id of the "Realistic" visual style entry, or ObjectId.Null when the drawing
        /// has none.
        /// </summary>
        public static ObjectId getRealisticVisualStyleID()
        {

            Document doc = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument;
            Database db = doc.Database;
            ObjectId id = ObjectId.Null;
            using (Transaction acTrans = doc.TransactionManager.StartTransaction())
            {
                // Open the Visual Style dictionary for read
                using (DBDictionary vStyleDic = (DBDictionary)acTrans.GetObject(db.VisualStyleDictionaryId, OpenMode.ForRead, false))
                {
                    foreach (DBDictionaryEntry entry in vStyleDic)
                    {
                        string strKey = entry.Key;
                    }
                    if (vStyleDic.Contains("Realistic"))
                    { id = vStyleDic.GetAt("Realistic"); }

                }
                acTrans.Commit();
                
                
            }
            return id;
        }
        #endregion
        #region thruViewRestoreMethod //("PSRESTORE")

        /// <summary>
        /// Erases the copy references and then makes hidden entities visible again. The copy
        /// definitions stay in the block table, so a later thruViewMethod call reuses them.
        /// </summary>
        public static void thruViewRestoreMethod()
        {
            Document doc = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument;
            Editor ed = doc.Editor;
            Database db = doc.Database;
                 
            // A filter on the entity type INSERT, so that SelectAll returns only block references
            // and asks the user for nothing.
            TypedValue[] tvs = new TypedValue[] { new TypedValue((int)DxfCode.Start, "INSERT") };
                        SelectionFilter sf = new SelectionFilter(tvs);
            PromptSelectionResult acSSPrompt2 = ed.SelectAll(sf);
            if (acSSPrompt2.Status == PromptStatus.OK && acSSPrompt2.Value.Count > 0)
            {
                         using (Transaction tr =
                                db.TransactionManager.StartTransaction())
                               {
                                     foreach (ObjectId id in acSSPrompt2.Value.GetObjectIds())
                                      {if (tr.GetObject(id, OpenMode.ForWrite, false, true) as Entity is BlockReference brf)
                                              {
                                                   // The length check keeps the Substring start index
                                                   // from going negative, and a name equal to the
                                                   // suffix alone is not erased.
                                                   if (brf.Name.Length > cloneSuffix.Length)
                                                  {
                                                    if (brf. Name.Substring(brf.Name.Length - cloneSuffix.Length) == cloneSuffix)
                                                        {
                                                            // Only references returned by the selection are
                                                            // erased. References nested inside the copy
                                                            // definitions stay with those definitions.
                                                            brf.Erase(true);
                                                        }
                                                  }
                                              }
                                      }

                                tr.Commit();
                               }

             }
            //Restoration of entity visibility
            acSSPrompt2 = ed.SelectAll();
            // The second pass sets every invisible entity in the result to visible, not only those
            // hidden by thruViewMethod.
            if (acSSPrompt2.Status == PromptStatus.OK && acSSPrompt2.Value.Count > 0)
            {

                using (Transaction tr =
                    db.TransactionManager.StartTransaction())
                {
                    foreach (ObjectId id in acSSPrompt2.Value.GetObjectIds())
                    {
                            // Again forces entities on locked layers open so that their visibility
                            // can be changed.
                            Entity ent = tr.GetObject(id, OpenMode.ForWrite, false, true) as Entity;
                            if (ent.Visible == false)
                            {
                                ent.Visible = true;
                            }
                    }
                    tr.Commit();
                }

            }
  
        }
        #endregion
    }
}
