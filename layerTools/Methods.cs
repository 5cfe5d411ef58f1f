using System;
using System.Collections.Generic;
using System.Reflection;
using Autodesk.AutoCAD.Windows;
using Autodesk.AutoCAD.ApplicationServices.Core;
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.Geometry;
using Autodesk.AutoCAD.EditorInput;
using Autodesk.AutoCAD.Runtime;
using System.Diagnostics;
using Autodesk.AutoCAD.LayerManager;
using Autodesk.AutoCAD.PlottingServices;

using static layerTools.Methods;
using static layerTools.Commands;



namespace layerTools
{
 
    public class Commands
    {
        /// <summary>
        /// These static properties read the active document each time they are used, so they
        /// follow the document that is active when the user switches drawings.
        /// </summary>
        public static Autodesk.AutoCAD.ApplicationServices.Document  acActiveDoc => Application.DocumentManager.MdiActiveDocument;
        public static Editor    acDocEd     => acActiveDoc.Editor;
        public static Database  acCurDb    => acActiveDoc.Database;


        [CommandMethod("layersAllOn")]
        public static void layersAllOn()                                        // Turn all layers On
        {
            // Each command passes its own action code from 0 to 5 plus two flags to layersAllDoIt.
            // A code must stay paired with the command that uses it.
            layersAllDoIt(0, true, true);

        }

             
        [CommandMethod("layersAllOff")]
        public static void layersAllOff()                                       // Turn all layers Off
        {
            layersAllDoIt(1, false, false);
        }


        [CommandMethod("layersAllThaw")]
        public static void layersAllThaw()                                      // Thaw all layers
        {
            layersAllDoIt(2, true, true);
        }


        [CommandMethod("layersAllFreeze")]
        public static void layersAllFreeze()                                    // Freeze all layers
        {
            layersAllDoIt(3, false, false);
        }
       
            

        [CommandMethod("layersAllFreezeXref")]
        public static void layersAllFreezeXref()                                        // Freeze all Xref dependent layers
        {
            layersAllDoIt(4, false, false);

        }


        [CommandMethod("layersAllUnlock")]
        public static void layersAllUnlock()                                    // Unlock  all layers
        {
            layersAllDoIt(5, false, false);

        }


        [CommandMethod("layersOffSelected")]
        public static void layersOffSelected()                                  // Turn layers of selected objects off
        {
            // The string picks the action and must match a value that selectedLyrOnFrzOrLck checks
            // for.
            selectedLyrOnFrzOrLck("Off");      
        }


        [CommandMethod("layersFreezeSelected")]
        public static void layersFreezeSelected()                               // Freeze layers of selected objects
        {
            selectedLyrOnFrzOrLck("Freeze");
        }


        [CommandMethod("layersLockSelected")]
        public static void layersLockSelected()                                 // Lock  layers of selected objects
        {
            selectedLyrOnFrzOrLck("Lock");
        }


        [CommandMethod("listAllLayers")]
        public static void listAllLayer()                                   // List all layers in short format
        {
            // The underscore makes the English command name work in any language version, and the
            // hyphen runs the command-line form with no dialog. "?" asks for a listing, "*"
            // matches every layer name, and the empty string answers the last prompt like Enter.
            object[] arg = { "_-layer", "?", "*", "" };
            aCommon.CommandLine.Command(arg);
        }


        [CommandMethod("listEntitiesOnLayer")]
        public static void listEntitiesOnLayer()                            // List objects on selected layer
        {
            ListEntitiesOnLayer.listEntitiesOnLayerMethod();
        }


                [CommandMethod("testCurrentLayer")]
        public static void testCurrentLayer()                                   // Show the current layer name
        {
            // The message box holds up the command until the user closes it.
            System.Windows.Forms.MessageBox.Show(currentLayer());
        }



        [CommandMethod("testAllLayers")]
        public static void testAllLayers()                                      // List all of the layers
        {
            // Every layer name is written on its own line.
            string[] allLayers = allLayerNames(true, null);        
         
            foreach (string layer in allLayers)
            {
                acDocEd.WriteMessage("\n" + layer); 
            }
        }

        [CommandMethod("testAllBlocksWithLayer")]
        public static void testAllBlocksWithLayer()                             // List all blocks that use layer "0"
        {
            // Layer "0" exists in every drawing, so this test always has a layer to look for.
            string[] allBlocksWithLayer = listBlocksWithThisLayer("0");            

            foreach (string layer in allBlocksWithLayer)
            {
                acDocEd.WriteMessage("\n" + layer);
            }

            acDocEd.WriteMessage("\n");
        }

        [CommandMethod("testBlockAllLayers")]
        public static void testBlockAllLayers()
        {
            blockAllLayers();        
        }


        [CommandMethod("testCreateLayer")]
        public static void testCreateLayer()
        {
            Editor acEditor = Application.DocumentManager.MdiActiveDocument.Editor;


            PromptResult results;                                   // Reference for Promot Results
            String createLayerName = null;                          // Default null value

            do                                                      // Do until a valid layer name is given
            {
                PromptStringOptions prompt = new PromptStringOptions   // Prompt to ask user for layer name
                    ("Enter name of new layer to be created: ");
                // Without this, a space ends the input the way Enter does, and layer names with
                // spaces could not be typed.
                prompt.AllowSpaces = true;

                results = acEditor.GetString(prompt);               // Open prompt for user input

                if (results.Status == PromptStatus.OK)              // If user has sucessfully entered value and hit enter then
                {
                    createLayerName = results.StringResult;

                    // The name is tested before creating so that an existing layer is never
                    // created a second time.
                    if (!existLayer(createLayerName))                   // If layer does not exist
                    {
                        createLayer(createLayerName);                       // Create the layer
                    }
                    else if (existLayer(createLayerName))               // So if layer already exists
                    {
                        System.Windows.Forms.MessageBox.Show            // Tell user layer exists and to enter new name
                            ("The layer name you entered already exists in this drawing.\nPlease enter a new layer name.",
                            "Create Layer",
                            System.Windows.Forms.MessageBoxButtons.OK,
                            System.Windows.Forms.MessageBoxIcon.Asterisk);
                        // Clearing the name keeps the loop going, so the user is asked again
                        // instead of the method ending.
                        createLayerName = null;
                    }
                }       
        
            } while (results.Status == PromptStatus.OK && (createLayerName == null));      // Happens when the entered name was rejected
        }



        public class layerToolsPrintCommands : IExtensionApplication                                    // Check for same aliases (more than one command method with same name)
        {
            public void Initialize()
            {
                //  Check for same aliases and report to command line
                if ((Assembly.GetExecutingAssembly().GetCustomAttributes(typeof(DebuggableAttribute), false).Length > 0) &&
                    ((Assembly.GetExecutingAssembly().GetCustomAttributes(typeof(DebuggableAttribute), false)[0] as DebuggableAttribute).IsJITOptimizerDisabled))
                {
                    MethodInfo[] methods = typeof(Commands).GetMethods(BindingFlags.DeclaredOnly | BindingFlags.Instance | BindingFlags.Public);
                    String[] checkAliases = new string[methods.Length];

                    for (int i = 0; i < methods.Length; i++)
                    {
                        String alias = methods[i].Name;
                        checkAliases[i] = alias.ToUpper();

                        // Every method name is echoed to the command line, so a match shows up
                        // next to the list.
                        Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor.WriteMessage("\n\t{0}", alias);

                        if (Array.IndexOf(checkAliases, alias.ToUpper()) < 0)
                        {
                            Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor.WriteMessage("\tDUPLICATE!");
                        }
                    }
                }
            }

            public void Terminate() { }
        }
    }     



    

    public class ListEntitiesOnLayer                                                                // Show list of objects on selected layer
    {
        public static string regFolder = "Software\\LayerTools\\ListEntitiesOnLayer";               // Registry location of last window sizes

        public static void listEntitiesOnLayerMethod()
        {
            listEntitiesOnLayerForm listLayerEntities = new listEntitiesOnLayerForm();
            
            listLayerEntities.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent;
            // Passing the main window handle makes the form modal to the application. With
            // CenterParent it opens centred over that window, and the final true keeps its size
            // and position between showings.
            Autodesk.AutoCAD.ApplicationServices.Application.ShowModalDialog
                (Autodesk.AutoCAD.ApplicationServices.Application.MainWindow.Handle, listLayerEntities, true);
        }
    }
}
