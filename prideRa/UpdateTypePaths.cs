using Autodesk.AutoCAD.EditorInput;

namespace prideRa
{
    /// <summary>
    /// updateTypePaths: lists the panel type (.typ/.sif) paths held in the drawing's attributes,
    /// lets the user map them to new folders, and rewrites the attributes.
    /// </summary>
    public class UpdateTypePaths
    {
        public static string softwareName = "updateTypePaths";
        /// <summary>Set by the main form: true after OK, false after Cancel.</summary>
        public static bool cont = false;

        public static void updateTypePathsMethod()
        {
            Editor ed = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor;
            string[] paths = blockTools.Methods.getTypeAttributePaths();
            if (paths == null || paths.Length == 0)
            {
                ed.WriteMessage("\nNo type paths found.");
                return;
            }
            string[,] oldNewPaths = new string[paths.Length, 2];
            cont = false;
            updateTypePathsMainForm form = new updateTypePathsMainForm(paths, oldNewPaths);
            Autodesk.AutoCAD.ApplicationServices.Application.ShowModalDialog(Autodesk.AutoCAD.ApplicationServices.Core.Application.MainWindow.Handle, form, false);
            if (!cont)
                return;
            blockTools.Methods.setTypeAttributePaths(oldNewPaths);
            for (int i = 0; i < paths.Length; i++)
                ed.WriteMessage("\n{0} -> {1}", oldNewPaths[i, 0], oldNewPaths[i, 1]);
        }
    }
}
