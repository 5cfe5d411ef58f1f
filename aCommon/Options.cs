/*
 * Reads AutoCAD preferences through the COM interop application object that the managed
 * Application class exposes: the whole preferences object, its Files section, the support path,
 * and the model and layout background colours. Each getter fetches the interop application again,
 * so no state is shared. The colour helpers build on each other: paper space forwards to the
 * layout getter, and both model-space tests compare the model colour against fixed values.
 */
using System.Security.Permissions;

using AcApp = Autodesk.AutoCAD.ApplicationServices.Application;

namespace aCommon
{
    /// <summary>
    /// Any code that links to these members needs unmanaged-code permission, which matches their
    /// use of COM interop.
    /// </summary>
    [SecurityPermission(SecurityAction.LinkDemand, Flags = SecurityPermissionFlag.UnmanagedCode)]
    public class Options
    {
        public static Autodesk.AutoCAD.Interop.AcadPreferences getOptions()
        {
            // AcadApplication is typed as object, so it is cast to the interop interface before
            // Preferences can be read.
            Autodesk.AutoCAD.Interop.AcadApplication acadApp = AcApp.AcadApplication as Autodesk.AutoCAD.Interop.AcadApplication;
            return acadApp.Preferences;
        }

        public static Autodesk.AutoCAD.Interop.AcadPreferencesFiles getOptionsFiles()
        {
            Autodesk.AutoCAD.Interop.AcadApplication acadApp = AcApp.AcadApplication as Autodesk.AutoCAD.Interop.AcadApplication;
            // This returns the live Files preferences object, not a snapshot of its values.
            return acadApp.Preferences.Files;
        }

        public static uint getBackgroundColorLayoutSpace()
        {
            Autodesk.AutoCAD.Interop.AcadApplication acadApp = AcApp.AcadApplication as Autodesk.AutoCAD.Interop.AcadApplication;
            return acadApp.Preferences.Display.GraphicsWinLayoutBackgrndColor;
        }

        public static uint getBackgroundColorModelSpace()
        {
            // Unlike the other getters, this one catches every exception, shows its text in a
            // message box titled with the method name, and then falls through to return 0.
            try
            {
                Autodesk.AutoCAD.Interop.AcadApplication acadApp = AcApp.AcadApplication as Autodesk.AutoCAD.Interop.AcadApplication;
                return acadApp.Preferences.Display.GraphicsWinModelBackgrndColor;
            }
            catch (System.Exception ex)
            {
                System.Windows.Forms.MessageBox.Show(ex.ToString() + " " + ex.Message, "getBackgroundColorModelSpace");
            }
            return 0;
        }

        public static string getSupportPaths()
        {
            Autodesk.AutoCAD.Interop.AcadApplication acadApp = AcApp.AcadApplication as Autodesk.AutoCAD.Interop.AcadApplication;
            // SupportPath comes back as one string; if it holds several folders, they are not
            // split here.
            return acadApp.Preferences.Files.SupportPath;
        }

        /// <summary>
        /// get Paper space background color
        /// </summary>
        public static uint getBackgroundColorPaperSpace()
        {
            // This reads the same layout background preference as getBackgroundColorLayoutSpace.
            return getBackgroundColorLayoutSpace();
        }

        public static bool isBackgroundColorModelSpaceBlack()
        {
            // getBackgroundColorModelSpace also returns 0 after a caught exception, so a failed
            // read reports black.
            uint c = getBackgroundColorModelSpace();

            if (c == 0) // 16 million color black
            {
                return true;
            }

            return false;
        }

        public static bool isBackgroundColorModelSpaceWhite()
        {
            uint c = getBackgroundColorModelSpace();

            // 16777215 is 0xFFFFFF, with all 24 low bits set; the match must be exact, so a
            // near-white value gives false.
            if (c == 16777215) // 16 million color white
            {
                return true;
            }

            return false;
        }
    }
}
