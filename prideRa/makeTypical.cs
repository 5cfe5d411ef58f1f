/*
 * Shows the palette used to make typical or special symbols, after making sure the folders it
 * works on exist. psMakeTypicalMethod resolves both folders from a base folder stored in the
 * registry, or else from the default folder helpers. It creates the palette set and its user
 * control only on the first call, keeps them in static fields and shows them. Part cursor info is
 * switched off while this runs and switched on again at the end.
 */
using System;
using Autodesk.AutoCAD.Windows;
using psCommon;
using System.Windows.Forms;
using System.IO;
using Application = Autodesk.AutoCAD.ApplicationServices.Core.Application;
using aCommon;
using prideRa.Properties;
using Common;
using psAcCommon;
using System.Runtime.InteropServices;

namespace prideRa
{
    public class makeTypical
    {
        public static PaletteSet psPaletteSet;
        public static makeTypicalUserControl psPalette;
        public static string softwareName = "psMakeTypical";
        /// <summary>
        /// Registry subkey from which the last base folder is read.
        /// </summary>
        public static string regFolder = $@"Software\{psCommon.Methods.companyName}\{softwareName}";
        public static ImageList imageList = new ImageList();
        private static bool dev = psCommon.registry.pmDebugMessagesValueGet();
        public static DirectoryInfo diProjectSymbolsTypicals, diProjectSymbolsSpecials;
        public static void psMakeTypicalMethod(bool isSpecial = false)
        {
            psCursorPartInfo.psCursorInfoOff();

            // When a stored base folder is valid, both folders point to it; each falls back to its
            // own default folder only if that path does not exist.
            var baseFolder = Common.Methods.readLast(regFolder, "baseFolder");
            if(valid.str(baseFolder))
            {
                diProjectSymbolsTypicals = new DirectoryInfo(baseFolder);
                if(!diProjectSymbolsTypicals.Exists) { diProjectSymbolsTypicals = psAcCommon.Methods.makeTypicalsFolder(); }
                diProjectSymbolsSpecials = new DirectoryInfo(baseFolder);
                if(!diProjectSymbolsSpecials.Exists) { diProjectSymbolsSpecials = psAcCommon.Methods.makeSpecialsFolder(); }
            }
            else
            {
                diProjectSymbolsTypicals = psAcCommon.Methods.makeTypicalsFolder();
                diProjectSymbolsSpecials = psAcCommon.Methods.makeSpecialsFolder();
            }

            // The palette is shown only if at least one of the two folders exists.
            if (diProjectSymbolsTypicals.Exists || diProjectSymbolsSpecials.Exists)
            {

                // Created once and reused afterwards, so the user control keeps the isSpecial
                // value of the first call.
                if (psPaletteSet == null)
                {
                    var prdctKey = pInvoke.GetProductKey();
                    // The product key is only printed in debug mode.
                    if (dev) { aCommon.Methods.pln($"\n prdctKey = {prdctKey}"); }
                    // The fixed GUID lets AutoCAD save and restore this palette set's position and
                    // state between sessions.
                    psPaletteSet = new PaletteSet("Typical", new System.Guid("DB57E55D-CAE0-451a-B364-4482EAF00567"));
                    var ttl = $"{psCommon.Methods.psName} Make Typicals";
                    psPaletteSet.Name = ttl;
                    
                    psPalette = new makeTypicalUserControl(isSpecial);
 
                    psPaletteSet.Add(ttl, psPalette);
                }
                psPaletteSet.Visible = true;
            }

            psCursorPartInfo.psCursorInfoOn();
        }
    }
}
