/*
 * Shows a dialog prefilled with the distance and angle values saved under a registry path, and
 * returns the text the user confirmed, or null on cancel. The path is built once from a settings
 * name with its spaces removed; clearRegistry deletes both saved entries.
 */
using Common;

namespace aCommon {
    public class DistanceInput {
        public static string softwareName = Properties.Settings.Default.sDistanceInputName.Replace(" ", "");
        public static string regFolder = "Software\\aCommon\\" + softwareName;
        public static string distanceRegistryName = "savedDistanceValues";
        public static string angleRegistryName = "savedAngleValues";
        /// <summary>
        /// Starts false, so distanceInputMethod opens the distance-only inputForm unless this is
        /// set to true.
        /// </summary>
        public static bool bDistanceInputForm = false;

        public static string distanceInputMethod() {
            string pullInfo;
            string[] previousDistanceState = new string[0];
            // The saved values are one semicolon-separated string; with nothing saved the arrays
            // stay empty rather than null.
            pullInfo = Common.Methods.readLast(regFolder, distanceRegistryName);
            if (pullInfo != null) {
                previousDistanceState = pullInfo.Split(';');
            }
            string[] previousAngleState = new string[0];
            pullInfo = Common.Methods.readLast(regFolder, angleRegistryName);
            if (pullInfo != null) {
                previousAngleState = pullInfo.Split(';');
            }
            if (bDistanceInputForm == true) {
                // Only this form receives the angle history; inputForm gets distances alone.
                distanceInputForm dif = new distanceInputForm(previousDistanceState, previousAngleState);
                Autodesk.AutoCAD.ApplicationServices.Application.ShowModalDialog(dif);
                if (dif.DialogResult == System.Windows.Forms.DialogResult.OK) {
                    return dif.passBackString;
                } else {
                    return null;
                }
            } else {
                inputForm inf = new inputForm(previousDistanceState);
                Autodesk.AutoCAD.ApplicationServices.Application.ShowModalDialog(inf);
                if (inf.DialogResult == System.Windows.Forms.DialogResult.OK) {
                    return inf.passBackString;
                } else {
                    return null;
                }
            }
        }
        public static void clearRegistry() {
            Common.Methods.deleteRegistryKey(regFolder, distanceRegistryName);
            Common.Methods.deleteRegistryKey(regFolder, angleRegistryName);
        }
    }
}
