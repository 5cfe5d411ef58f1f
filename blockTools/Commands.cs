/*
 * Registers the AutoCAD commands of this assembly, most of which only hand off to helper classes
 * that list block names, look up layouts, build symbol blocks or write blocks out. The three
 * static fields hold the active document, its editor and its database, and listAllBlockNames sets
 * them again before it writes its listing. The nested IExtensionApplication class runs when
 * AutoCAD loads the assembly. In builds with the JIT optimizer disabled, it prints every public
 * method declared on Commands and flags names that repeat when case is ignored.
 */
using System;
using Autodesk.AutoCAD.ApplicationServices;
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.Runtime;
using Autodesk.AutoCAD.EditorInput;
using Autodesk.AutoCAD.Geometry;
using System.Reflection;
using Common;
using aCommon;
using System.Linq;






[assembly: Autodesk.AutoCAD.Runtime.CommandClass(typeof(blockTools.Commands))]
namespace blockTools
{
    public class Commands
    {
        #region Commands

        /// <summary>
        /// These fields are read once when the class is first touched, so they keep the document
        /// active at that moment; commands that use them set them again from the current document
        /// first.
        /// </summary>
        public static Document acActiveDoc = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument;
        /// <summary>
        /// Static field initializers run in declaration order, so this and the next field read
        /// acActiveDoc after it has been set. If no drawing is active at that moment, reading
        /// Editor throws and the class's type initializer fails.
        /// </summary>
        public static Editor acDocEd = acActiveDoc.Editor;
        public static Database acCurDb = acActiveDoc.Database;

        [CommandMethod("listAllBlockNames")]
        public static void testAllBlocks()
        {
            // All three fields are refreshed together, so the listing goes to the command line of
            // the drawing the user is in now.
            acActiveDoc = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument;
            acDocEd = acActiveDoc.Editor;
            acCurDb = acActiveDoc.Database;
            // Methods resolves through the imported Common and aCommon namespaces, and each
            // returned name is written on its own line.
            string[] blockNames = Methods.allBlocks(true);

            foreach (string blockName in blockNames)
            {
                acDocEd.WriteMessage("\n" + blockName);
            }
            // The closing newline makes the next prompt start on a fresh line.
            acDocEd.WriteMessage("\n");

        }



        [CommandMethod("makeDetailCut")]
        public static void makeDetailCut()
        {
            Symbols.makeDetailCut();
        }

        [CommandMethod("testGetLayout")]
        public static void testGetLayout()
        {
            // The name keeps its leading asterisk. A null ObjectId from getLayout means no match
            // and selects the NOT found message.
            string layoutName = "*Model_Space";
            if (Methods.getLayout(null, layoutName).IsNull == false)
            {
                aCommon.Methods.pln(string.Format("\n{0} ObjectId is found.", layoutName));
            }
            else
            {
                aCommon.Methods.pln(string.Format("\n{0} ObjectId is NOT found.", layoutName));

            }
        }
        [CommandMethod("testGetLayoutNames")]
        public static void testGetLayoutNames()
        {

            // The null first argument matches the call in testGetLayout.
            string[] layoutNames = Methods.getLayoutNames(null);
            for (int ii = 0; ii < layoutNames.Count(); ii++)
            {
                // Each name is printed after its zero-based index and a tab.
                aCommon.Methods.pln(string.Format("\n{0}\t{1}", ii.ToString(), layoutNames[ii]));
            }
        }

        [CommandMethod("testSelectAllInserts")]
        public static void testSelectAllInserts()
        {
            Methods.getTypeAttributePaths();
        }

        /// <summary>
        /// The command name differs from the method name. Each builder returns early when its block
        /// already exists, so running the command again leaves existing definitions unchanged.
        /// </summary>
        [CommandMethod("testMakeSymbolsBlocks")]
        public static void testMakeCallout()
        {
            makeSymbols.makeCallout("callout", 0.1875);
            makeSymbols.makeCalloutArrow("calloutArrow", 0.1875);
            makeSymbols.makeDetailCutArrow("detailCutArrow");
        }
        [CommandMethod("wblockAllBlocks")]
        public static void wblockAllBlocks()
        {
            // The full name is needed here, because inside Commands the bare wblockAllBlocks would
            // bind to this method instead of the type.
            blockTools.wblockAllBlocks.wblockAllBlocksMethod(); 
        }



        #endregion

        #region blockToolsPrintCommands


        /// <summary>
        /// A class that contains the debugging methods for the Autodesk.AutoCAD.Runtime.IExtensionApplication interface to print the commands making up the assembly.
        /// </summary>
        public class blockToolsPrintCommands : IExtensionApplication
        {
            /// <summary>
            /// AutoCAD calls this when it loads the assembly. The listing runs only when the
            /// assembly's DebuggableAttribute reports the JIT optimizer disabled, as in a typical
            /// Debug build.
            /// </summary>
            public void Initialize()
            {
                // print methods here... for debugging
                object[] debugAttributes = System.Reflection.Assembly.GetExecutingAssembly().GetCustomAttributes(typeof(System.Diagnostics.DebuggableAttribute), false);
                if (debugAttributes.Length != 0 && debugAttributes[0] is System.Diagnostics.DebuggableAttribute && (debugAttributes[0] as System.Diagnostics.DebuggableAttribute).IsJITOptimizerDisabled)
                {
                    #region Print methods within this class.               

                    // These flags return only public methods declared on Commands itself, static
                    // or instance, so methods inherited from object are left out.
                    var allMethods = (System.Reflection.BindingFlags.DeclaredOnly | System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.Static | System.Reflection.BindingFlags.Public);
                    Type typeFromHandle = typeof(Commands);
                    MethodInfo[] methodInfo = typeFromHandle.GetMethods(allMethods);
                    string[] methodNames = new string[methodInfo.Count()];
                    for (int i = 0; i < methodInfo.Count(); i++)
                    {

                        string methodName = methodInfo[i].Name;
                        // Names are stored upper-case so that the duplicate test ignores case.
                        methodNames[i] = methodName.ToUpper();
                        Document acActiveDoc = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument;
                        acActiveDoc.Editor.WriteMessage("\n\t{0}", methodName);
                        // The search covers indexes 0 to i-1 only, so the current entry never
                        // matches itself. For example, if "Foo" sits at index 2 and "FOO" at index
                        // 5, the search at i = 5 finds index 2 and prints DUPLICATE.
                        if (Array.IndexOf(methodNames, methodName.ToUpper(), 0, i) >= 0) // returns INDEX -1 if methodName is NOT found in methodNames.
                        {
                            acActiveDoc.Editor.WriteMessage("\tDUPLICATE!");
                        }
                    }

                    #endregion
                }
            }

            /// <summary>
            /// Initialize holds nothing open, so there is nothing to release here.
            /// </summary>
            public void Terminate()
            {
                // do nothing - as default
            }
        }

        #endregion
    }
}
