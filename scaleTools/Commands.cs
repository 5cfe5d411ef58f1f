/*
 * Defines an AutoCAD command that rescales selected block references, plus a load-time hook that
 * lists the command methods in debug builds. scaleBlocks uses the selection made before the
 * command ran, or else prompts for blocks only. It then asks for one scale factor or keyword and
 * turns that into a per-block factor, using each block's current X scale read in its own
 * transaction. That factor goes to Methods.scaleBlock. Initialize reflects over Commands and
 * echoes each public instance method name, flagging case-insensitive repeats.
 */
using Autodesk.AutoCAD.ApplicationServices;
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.EditorInput;
using Autodesk.AutoCAD.Geometry;
using Autodesk.AutoCAD.Runtime;
using psCommon;
using System;
using selectionSetTools;
namespace scaleTools
{
    public class Commands
    {
        public static bool dev = false;

        /// <summary>
        /// UsePickSet lets SelectImplied return the objects the user had selected before starting
        /// the command.
        /// </summary>
        [CommandMethod("scaleBlocks", CommandFlags.UsePickSet)]
        public void scaleBlocks()
        {
            Document doc = Application.DocumentManager.MdiActiveDocument;
            Database db = doc.Database;
            Editor ed = doc.Editor;
            ObjectId[] ids = new ObjectId[0];
            PromptSelectionResult psr = ed.SelectImplied();
            if (psr.Status == PromptStatus.OK)
            {
                ids = psr.Value.GetObjectIds();
            }
            else
            {
                TypedValue[] filterlist = new TypedValue[1];
                // DXF group 0 set to INSERT limits the prompt to block references.
                filterlist[0] = new TypedValue((int)DxfCode.Start, "INSERT");
                psr = selectionSetTools.Methods.ssGetWithFilter(filterlist, "Select a block to scale");
                if (psr.Status == PromptStatus.OK)
                {
                    ids = psr.Value.GetObjectIds();
                }
            }
            // If both selection attempts fail, ids stays empty and no scale prompt appears.
            if (ids.Length > 0)
            {
                // Zero and negative entries are refused at the prompt, so a typed value is always
                // positive; pressing Enter gives the default of 2.
                PromptDoubleOptions opts = new PromptDoubleOptions("Enter new scale factor");
                opts.AllowNegative = false;
                opts.AllowZero = false;
                opts.DefaultValue = 2;
                opts.Keywords.Add("Half");
                opts.Keywords.Add("Double");
                opts.Keywords.Add("Quarter");
                PromptDoubleResult pdr = ed.GetDouble(opts);
                // newScale is declared outside the loop; for an absolute entry it is reset for
                // each block, so an entry whose curScale is 0 gets no factor.
                double newScale = 0;
                for (int i = 0; i < ids.Length; i++)
                {
                    ObjectId id = ids[i];
                    double curScale = 0;
                    using (Transaction tr = doc.TransactionManager.StartTransaction())
                    {
                        try
                        {
                            // A failed open or an object that is not a BlockReference throws here;
                            // the empty catch leaves curScale at 0, which later blocks scaling for
                            // a typed value.
                            BlockReference br = (BlockReference)tr.GetObject(id, OpenMode.ForRead);
                            curScale = br.ScaleFactors.X;
                        }
                        catch
                        {
                        }
                        tr.Commit();
                    }
                    // A typed value is a target absolute scale, turned into a relative factor from
                    // the X scale only; for example, current 4 and typed 2 give a factor of 0.5.
                    if (pdr.Status == PromptStatus.OK)
                    {
                        newScale = 0;
                        if (curScale > 0)
                        {
                            newScale = pdr.Value / curScale;
                        }
                    }
                    else if (pdr.Status == PromptStatus.Keyword)
                    {
                        if (pdr.StringResult == "Half")
                        {
                            newScale = 0.5;
                        }
                        else if (pdr.StringResult == "Double")
                        {
                            newScale = 2;
                        }
                        else if (pdr.StringResult == "Quarter")
                        {
                            newScale = 0.25;
                        }
                    }
                    // Zero means no factor was set (cancelled prompt, or an id skipped above), so
                    // nothing is changed.
                    if (newScale > 0)
                    {
                        Methods.scaleBlock(db, id, newScale);
                    }
                }
            }
        }

        public class scaleToolsPrintCommands : IExtensionApplication
        {
            public void Initialize()
            {
                // The JIT optimizer is disabled in typical debug builds, which gates the listing
                // below.
                object[] att = System.Reflection.Assembly.GetExecutingAssembly().GetCustomAttributes(typeof(System.Diagnostics.DebuggableAttribute), false);
                if (att.Length > 0)
                {
                    if (att[0] is System.Diagnostics.DebuggableAttribute && (att[0] as System.Diagnostics.DebuggableAttribute).IsJITOptimizerDisabled == true)
                    {
                        // DeclaredOnly excludes inherited members such as ToString, so only
                        // methods written in Commands are listed.
                        System.Reflection.MethodInfo[] methods = typeof(Commands).GetMethods(System.Reflection.BindingFlags.DeclaredOnly | System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.Public);
                        string[] commands = new string[methods.Length];
                        for (int methodnum = 0; methodnum < methods.Length; methodnum++)
                        {
                            string mname = methods[methodnum].Name;
                            commands[methodnum] = mname.ToUpper();
                            Application.DocumentManager.MdiActiveDocument.Editor.WriteMessage("\n\t{0}", mname);
                            // IndexOf returns the first match, so an earlier index means the same
                            // upper-cased name appeared before; for example, a later SCALEBLOCKS
                            // after scaleBlocks is flagged. Unfilled slots are still null and
                            // never match.
                            if (System.Array.IndexOf(commands, mname.ToUpper()) < methodnum)
                            {
                                Application.DocumentManager.MdiActiveDocument.Editor.WriteMessage("\tDUPLICATE!");
                            }
                        }
                    }
                }
            }

            public void Terminate()
            {
            }
        }
    }
}
