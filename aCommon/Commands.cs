/*
 * Defines the AutoCAD commands and Lisp function of this module and the extension application that
 * runs when the assembly loads. On load, a debug build lists every public instance command method
 * and flags case-insensitive duplicates; then the current menu's .cuix file is patched so a
 * mouse-button slot runs the distance input macro, and the menu is reloaded. The commands are thin
 * wrappers that call Options, Methods, SysVarsGet or DistanceInput and report through an alert
 * dialog or the command line.
 */
using System;
using System.IO;
using System.Drawing;
using System.Diagnostics;
using System.Reflection;
using System.Windows.Forms;
using Common;
using Autodesk.AutoCAD.Geometry;
using Autodesk.AutoCAD.Customization;
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.ApplicationServices;
using Application = Autodesk.AutoCAD.ApplicationServices.Application;

[assembly: Autodesk.AutoCAD.Runtime.CommandClass(typeof(aCommon.Commands))]
[assembly: Autodesk.AutoCAD.Runtime.CommandClass(typeof(aCommon.Commands.aCommonPrintCommands))]
[assembly: Autodesk.AutoCAD.Runtime.ExtensionApplication(typeof(aCommon.Commands.aCommonPrintCommands))]
namespace aCommon {
    public class Commands {
        public static bool dev = false;
        public class aCommonPrintCommands : Autodesk.AutoCAD.Runtime.IExtensionApplication {
            public void Initialize() {
                Type type = typeof(Commands);
                // A DebuggableAttribute with the JIT optimizer disabled marks a debug build;
                // release builds skip the listing.
                object[] attributes = Assembly.GetExecutingAssembly().GetCustomAttributes(typeof(DebuggableAttribute), false);
                if (attributes.Length > 0 && attributes[0] is DebuggableAttribute && ((attributes[0] as DebuggableAttribute)).IsJITOptimizerDisabled == true) {
                    // Only public instance methods declared on Commands are taken, so inherited
                    // object methods such as ToString are left out.
                    MethodInfo[] methods = type.GetMethods(BindingFlags.Public | BindingFlags.Instance | BindingFlags.DeclaredOnly);

                    string[] methodName = new string[methods.Length];
                    for (int i = 0; i < methods.Length; i++) {
                        string upperCaseCommand = methods[i].Name;
                        methodName[i] = upperCaseCommand.ToUpper();
                        Application.DocumentManager.MdiActiveDocument.Editor.WriteMessage("\n\t{0}", upperCaseCommand);
                        // Searches only the names stored before index i, so a later method whose
                        // upper-cased name matches an earlier one, e.g. getVsMax after GETVSMAX,
                        // is flagged on the later entry.
                        if (Array.IndexOf(methodName, upperCaseCommand.ToUpper(), 0, i) >= 0) {
                            Application.DocumentManager.MdiActiveDocument.Editor.WriteMessage("\tDUPLICATE!");
                        }
                    }
                }

                // MENUNAME holds the main customization file path without its extension, hence the
                // appended .cuix.
                string menuName = (string)Application.GetSystemVariable("MENUNAME");
                menuName = menuName + ".cuix";
                FileInfo fi = new FileInfo(menuName);
                if (fi.Exists) {
                    CustomizationSection cs = new CustomizationSection(menuName);
                    // The patch runs only when the first item of the mouse-button menu at index 2
                    // is not already the Distance Input macro, so later loads leave the file
                    // untouched.
                    if (cs.MenuGroup.MouseButtons[2].ButtonItems[0].MenuMacroReference.macro.Name != "Distance Input") {
                        // Read before the reload so the ribbon can be reopened afterwards.
                        short rbState = Convert.ToInt16(Application.GetSystemVariable("RIBBONSTATE"));
                        // The new macro goes into the first macro group and calls distanceInput
                        // with a leading apostrophe, which requests a transparent call.
                        MenuMacro mm = new MenuMacro(cs.MenuGroup.MacroGroups[0], "Distance Input", "'distanceInput", "ID_INFO");
                        ButtonItem bn_mm = new ButtonItem(cs.MenuGroup.MouseButtons[2], mm);
                        cs.MenuGroup.MouseButtons[2].ButtonItems[0].Replace(bn_mm);
                        cs.Save(true);
                        string cuiName = cs.CUIFileBaseName;
                        // FILEDIA 0 makes cuiunload and cuiload take the name on the command line
                        // instead of opening a file dialog; the queued text sets it back to 1
                        // after cuiload.
                        Application.SetSystemVariable("FILEDIA", 0);
                        // SendStringToExecute queues these command strings, which run in the order
                        // sent.
                        Application.DocumentManager.MdiActiveDocument.SendStringToExecute("cuiunload " + cuiName + " ", false, false, false);
                        Application.DocumentManager.MdiActiveDocument.SendStringToExecute("cuiload " + cuiName + " filedia 1 ", false, false, false);
                        // RIBBONSTATE read 1 when the ribbon was showing, so the ribbon command is
                        // queued after the reload.
                        if (rbState == 1) {
                            Application.DocumentManager.MdiActiveDocument.SendStringToExecute("ribbon ", false, false, false);
                        }
                    }
                }
            }
            public void Terminate() { }
        }
        [Autodesk.AutoCAD.Runtime.LispFunction("c:DistanceInput")]
        public ResultBuffer distanceInput(ResultBuffer args) {
            string pass = DistanceInput.distanceInputMethod();
            if (pass != null) {
                ResultBuffer results = new ResultBuffer();
                results.Add(new TypedValue((int)Autodesk.AutoCAD.Runtime.LispDataType.Text, pass));
                return results;
            }
            return null;
        }
        [Autodesk.AutoCAD.Runtime.CommandMethod("distanceInputClearRegistry")]
        public void distanceInputClearRegistry() {
            DistanceInput.clearRegistry();
        }
        [Autodesk.AutoCAD.Runtime.CommandMethod("entityType")]
        public void entityType() {
            EntityType.showEntityTypeMethod();
        }
        [Autodesk.AutoCAD.Runtime.CommandMethod("getBackgroundColorModelSpace")]
        public void getBackgroundColorModelSpace() {
            Application.ShowAlertDialog(String.Format("Model Space Background Color: {0}", Options.getBackgroundColorModelSpace().ToString()));
        }
        [Autodesk.AutoCAD.Runtime.CommandMethod("getBackgroundColorLayoutSpace")]
        public void getBackgroundColorLayoutSpace() {
            Application.ShowAlertDialog(String.Format("Layout Background Color: {0}", Options.getBackgroundColorLayoutSpace().ToString()));
        }
        [Autodesk.AutoCAD.Runtime.CommandMethod("getBackgroundColorPaperSpace")]
        public void getBackgroundColorPaperSpace() {
            Application.ShowAlertDialog(String.Format("Layout (Paper Space) Background Color: {0}", Options.getBackgroundColorPaperSpace().ToString()));
        }
        [Autodesk.AutoCAD.Runtime.CommandMethod("getSupportPaths")]
        public void getSupportPaths() {
            // The support path setting is one semicolon-separated string; each piece is printed on
            // its own tabbed line.
            string[] supportPaths = Options.getSupportPaths().Split(';');
            Application.DocumentManager.MdiActiveDocument.Editor.WriteMessage("Support Paths:");
            for (int i = 0; i < supportPaths.Length; i++) {
                Application.DocumentManager.MdiActiveDocument.Editor.WriteMessage("\n\t{0}", supportPaths[i]);
            }
        }
        [Autodesk.AutoCAD.Runtime.CommandMethod("isBackgroundColorModelSpaceBlack")]
        public void isBackgroundColorModelSpaceBlack() {
            Application.ShowAlertDialog(String.Format("Is Model Space Background Color Black? {0}", ((Options.isBackgroundColorModelSpaceBlack() == true) ? "Yes" : "No")));
        }
        [Autodesk.AutoCAD.Runtime.CommandMethod("isBackgroundColorModelSpaceWhite")]
        public void isBackgroundColorModelSpaceWhite() {
            Application.ShowAlertDialog(String.Format("Is Model Space Background Color White? {0}", ((Options.isBackgroundColorModelSpaceWhite() == true) ? "Yes" : "No")));
        }
        [Autodesk.AutoCAD.Runtime.CommandMethod("getCurrentViewMax")]
        public void getCurrentViewMax() {
            // The corner is printed twice, raw and formatted through ToDistance, and the formatted
            // text is also shown in an alert.
            Point3d srp = Methods.getCurrentViewMax(null);
            Methods.pln(String.Format("\nThe current view's upper-right corner:\n\t{0},{1},{2} (X, Y, Z)", srp.X, srp.Y, srp.Z));
            string outputText = String.Format("\nThe current view's upper-right corner:\n\t{0}, {1}, {2} (X, Y, Z)", Methods.ToDistance(srp.X), Methods.ToDistance(srp.Y), Methods.ToDistance(srp.Z));
            Methods.pln(outputText);
            Application.ShowAlertDialog(outputText);
        }
        [Autodesk.AutoCAD.Runtime.CommandMethod("getCurrentViewMin")]
        public void getCurrentViewMin() {
            // Same reporting steps as getCurrentViewMax, for the lower-left corner.
            Point3d srp = Methods.getCurrentViewMin(null);
            Methods.pln(String.Format("\nThe current view's lower-left corner:\n\t{0},{1},{2} (X, Y, Z)", srp.X, srp.Y, srp.Z));
            string outputText = String.Format("\nThe current view's lower-left corner:\n\t{0}, {1}, {2} (X, Y, Z)", Methods.ToDistance(srp.X), Methods.ToDistance(srp.Y), Methods.ToDistance(srp.Z));
            Methods.pln(outputText);
            Application.ShowAlertDialog(outputText);
        }
        [Autodesk.AutoCAD.Runtime.CommandMethod("getVsMax")]
        public void getVsMax() {
            // Only the ToDistance form of the virtual screen corner is shown.
            Point3d srp = SysVarsGet.getVsMax();
            Application.ShowAlertDialog(String.Format("The current viewport's virtual screen upper-right corner:\n\t{0}, {1}, {2} (X, Y, Z)", Methods.ToDistance(srp.X), Methods.ToDistance(srp.Y), Methods.ToDistance(srp.Z)));
        }
        [Autodesk.AutoCAD.Runtime.CommandMethod("getVsMin")]
        public void getVsMin() {
            Point3d srp = SysVarsGet.getVsMin();
            Application.ShowAlertDialog(String.Format("The current viewport's virtual screen lower-left corner:\n\t{0}, {1}, {2} (X, Y, Z)", Methods.ToDistance(srp.X), Methods.ToDistance(srp.Y), Methods.ToDistance(srp.Z)));
        }
        [Autodesk.AutoCAD.Runtime.CommandMethod("aComm")]
        public void aComm() {
            MessageBox.Show("hello acommon");
        }
    }
}
