using System;
using System.Collections.Generic;
using Autodesk.AutoCAD.ApplicationServices;
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.EditorInput;
using Autodesk.AutoCAD.Geometry;
using Autodesk.AutoCAD.Runtime;

using Common;

#pragma warning disable CA1416

namespace blockTools {
  /// <summary>
  /// Places callout references one after another and stores a rotation in an object's XData under
  /// kRegAppName.
  /// </summary>
  internal class Symbols {
    private const bool dev = false;
    private const string detailCutArrow = "detailCutArrow";
    private const double calloutRadius = 0.1875;
    private const string calloutBlockName = "callout";
    private const string calloutArrowBlockName = "calloutArrow";

    // prefix to reduce conflict with other apps, probably not the best
    private const string kRegAppName = "PELDEVO_PN";
    /// <summary>
    /// XData group codes: 1001 holds a registered application name and 1040 a real number.
    /// </summary>
    const int kAppCode = 1001;
    const int kRotCode = 1040;

    public static EventsWatcher.btApplicationEvents m_appWatcher;

    public static void makeDetailCut() {
      Document doc = Application.DocumentManager.MdiActiveDocument;
      Editor ed = doc.Editor;
      Database db = doc.Database;

      // Runs before the loop, which looks up calloutBlockName in the block table on every pass.
      makeSymbols.makeCallout(calloutBlockName, calloutRadius);

      // Each pass inserts one callout in its own transaction. The loop ends only when the jig
      // returns anything other than OK.
      while ( true ) {
        // Start a transaction
        using (Transaction tr = doc.TransactionManager.StartTransaction()) {
          //opens symbol Table for reading:
          BlockTable bt = (BlockTable)tr.GetObject(db.BlockTableId, OpenMode.ForWrite);

          // Open the Block table record  Model space for write
          //blocks can be inserted in any space including  paper space:
          BlockTableRecord btr = (BlockTableRecord)tr.GetObject(db.CurrentSpaceId, OpenMode.ForWrite);

          //get the block we wish to insert as block reference:
          BlockTableRecord br = (BlockTableRecord)tr.GetObject(bt[calloutBlockName], OpenMode.ForRead);
          ObjectId brId = bt[calloutBlockName];

          // Inserted at the origin; the jig moves it to the picked point.
          BlockReference brf = new BlockReference(new Point3d(), br.ObjectId);

          //add block reference to Model space:
          btr.AppendEntity(brf);
          tr.AddNewlyCreatedDBObject(brf, true);
          ObjectId brfId = brf.ObjectId;

          Dictionary<ObjectId, AttInfo> attInfo = new Dictionary<ObjectId, AttInfo>();
          //After you add a block to the Model space using BlockReference class you need to update the attribute too:
          //check if the block has any attributes at all? If yes then proceed:
          if (br.HasAttributeDefinitions) {
            //by using collection enumerator, iterate over the each entity (sub entity) present in block:
            foreach (ObjectId id in br) {
              //check if the entity is Attribute Definition or Not?
              AttributeDefinition attDef = tr.GetObject(id, OpenMode.ForRead) as AttributeDefinition;
              // Constant attributes get no attribute reference and no entry in attInfo.
              if (attDef != null && !attDef.Constant) {
                //create new  attribute reference on top of attribute definition and compiles both new modified attribute def and reference.
                AttributeReference attRef = new AttributeReference();
                //assign attribute definition to attribute reference.
                attRef.SetAttributeFromBlock(attDef, brf.BlockTransform);
                //update the position based on modified block transformation:
                attRef.Position = attDef.Position.TransformBy(brf.BlockTransform);

                //If your attribute definition is multiline attribute using MText property - 
                //then only you need to update the alignment point separately:
                //because this is the only one attribute which can be NOT aligned 
                //to middle-left most point of justification = code will never have effect 
                //on single line attributes:
                if (attDef.Justify != AttachmentPoint.BaseLeft)
                  attRef.AlignmentPoint =
                    attDef.AlignmentPoint.TransformBy(brf.BlockTransform);
                // after all definition updated - finally update the attribute reference
                if (attRef.IsMTextAttribute)
                  attRef.UpdateMTextAttribute();
                ObjectId attId = 
                  brf.AttributeCollection.AppendAttribute(attRef);
                tr.AddNewlyCreatedDBObject(attRef, true);
                // Keyed by the new attribute id, which the jig looks up. The definition's
                // untransformed points are stored because the jig applies the block transform
                // itself. The aligned flag uses the same test as above.
                attInfo.Add(
                  attId, 
                  new AttInfo(
                    attDef.Position, 
                    attDef.AlignmentPoint, 
                    attDef.Justify != AttachmentPoint.BaseLeft
                  )
                );
              }
            }
          }

          // During the drag AUTOSNAP is set to 23, ORTHOMODE to 0, and POLARMODE to 1 if it was 0
          // or less.
          using (var sv = new aCommon.SysVarCache()) {
            // Start our jig
            object oldValue = Application.GetSystemVariable("AUTOSNAP");
            int autoSnapValue = Convert.ToInt16(oldValue);
            if (autoSnapValue != 23)
              Application.SetSystemVariable("AUTOSNAP", 23);

            object oldOrtho = Application.GetSystemVariable("ORTHOMODE");
            int orthoValue = Convert.ToInt16(oldOrtho);
            if (orthoValue != 0)
              Application.SetSystemVariable("ORTHOMODE", 0);

            object oldPolar = Application.GetSystemVariable("POLARMODE");
            int polarValue = Convert.ToInt16(oldPolar);
            if (polarValue <= 0)   // if it's not on, turn angular snapping on relative to current object angle
              Application.SetSystemVariable("POLARMODE", 1);

            var jigBlock = new BlockJig(tr, brf, attInfo, brId);
            // The earlier values are written back only after a successful placement.
            if (jigBlock.Run() == PromptStatus.OK) {
              Application.SetSystemVariable("AUTOSNAP", oldValue);
              Application.SetSystemVariable("POLARMODE", oldPolar);
              Application.SetSystemVariable("ORTHOMODE", oldOrtho);
            } else {
              // The dragged reference is erased and the erase committed before leaving the loop.
              brf.Erase();
              tr.Commit();
              break;
            }
          }

          if ( (brf != null) && 
              (brfId != null) && 
              (tr.GetObject(brfId, OpenMode.ForRead) as Entity) != null
            ) {
            Matrix3d ucs = ed.CurrentUserCoordinateSystem;
          }

          // Save the new object to the database
          tr.Commit();
        }
      }
    }

    /// <summary>
    /// Creates the watcher on the first call. Later calls go through Do, which attaches the handler
    /// only if it is not already attached.
    /// </summary>
    public static void appWatcherOnDuty() {
      if (m_appWatcher == null) {
        m_appWatcher = new EventsWatcher.btApplicationEvents();
      } else 
        m_appWatcher.Do();
    }

    // create regapp table entry if not already there
    private static void AddRegAppTableRecord(string regAppName) {
      Document doc = Application.DocumentManager.MdiActiveDocument;
      Editor ed = doc.Editor;
      Database db = doc.Database;

      using (Transaction tr = doc.TransactionManager.StartTransaction()) {
        RegAppTable rgTable = (RegAppTable)tr.GetObject(db.RegAppTableId, OpenMode.ForRead);
        if (!rgTable.Has(regAppName)) {
          rgTable.UpgradeOpen();
          RegAppTableRecord rgTableRec = new RegAppTableRecord();
          rgTableRec.Name = regAppName;
          rgTable.Add(rgTableRec);
          tr.AddNewlyCreatedDBObject(rgTableRec, true);
        }
        tr.Commit();
      }
    }

    /// <summary>
    /// obj must be open for write. Each call appends another 1001/1040 pair to any existing XData
    /// rather than replacing an earlier one; GetStoredRotation keeps the last one it finds.
    /// </summary>
    public static void SetStoredRotation(DBObject obj, double rotation) {
      AddRegAppTableRecord(kRegAppName);

      // get or create our XData buffer
      ResultBuffer rb = obj.XData;
      if (rb == null) {
        rb = new ResultBuffer(
          new TypedValue(kAppCode, kRegAppName),
          new TypedValue(kRotCode, rotation)
        );
      } else {
        rb.Add(new TypedValue(kAppCode, kRegAppName));
        rb.Add(new TypedValue(kRotCode, rotation));
      }

      // write it out   
      obj.XData = rb;

      rb.Dispose();
    }

    /// <summary>
    /// Returns 0.0 when there is no XData or no 1040 immediately follows a 1001. The 1001 is not
    /// checked against kRegAppName, and the cast expects a double.
    /// </summary>
    public static double GetStoredRotation(DBObject obj) {
      double offset = 0.0;
      ResultBuffer rb = obj.XData;
      if (rb != null) {
        // the following is okay for this simple test, but in a more complex 
        // code you'd be better off copying the values out of the results buffer
        // and then walking the list from there a pointer at a time to find your
        // data
        bool thisApp = false;
        foreach (TypedValue tv in rb)
        {
          if (thisApp == true) {
            if (tv.TypeCode == kRotCode)
              offset = (double)tv.Value;
            // Only the value directly after the application name is looked at.
            thisApp = false;
          }

          // Tested after the rotation check, so the 1001 entry itself is never read as a rotation.
          if (tv.TypeCode == kAppCode)
            thisApp = true;
        }
        rb.Dispose();
      }

      return offset;
    }
  }
}
