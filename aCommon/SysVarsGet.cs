/*
 * Typed wrappers over Application.GetSystemVariable. Each reads one named system variable and
 * unboxes it to a fixed type: Int16 values widened to int, strings, doubles, Point2d or Point3d.
 * These are exact unboxing casts, so a variable that comes back boxed as any other type throws
 * InvalidCastException instead of being converted. isModelSpace builds on getCTab.
 */
using System;
using System.Windows.Forms;
using AcAp = Autodesk.AutoCAD.ApplicationServices.Application;
using Autodesk.AutoCAD.EditorInput;
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.Geometry;

namespace aCommon
{
    /// <summary>
    /// Sys Vars Get
    /// </summary>
    public class SysVarsGet
    {
        public static int getAttMode()
        {
            // The object must be unboxed as Int16 before widening, because casting a boxed short
            // straight to int throws.
            return (Int16)AcAp.GetSystemVariable("attMode");
        }

        public static string getCLayer()
        {
            // This is a reference cast to string, so it fails only if the variable is not a
            // string.
            return (string)AcAp.GetSystemVariable("cLayer");
        }

        /// <summary>
        /// getCTab
        /// </summary>
        public static string getCTab()
        {
            return (string)AcAp.GetSystemVariable("cTab");
        }

        /// <summary>
        /// getDbMod
        /// </summary>
        public static int getDbMod()
        {
            // The raw number is returned unchanged as an int, with no interpretation here.
            return (Int16)AcAp.GetSystemVariable("dbmod");
        }

        /// <summary>
        /// getDwgName
        /// </summary>
        public static string getDwgName()
        {
            return (string)AcAp.GetSystemVariable("dwgname");
        }

        /// <summary>
        /// getDwgPrefix
        /// </summary>
        public static string getDwgPrefix()
        {
            return (string)AcAp.GetSystemVariable("dwgprefix");
        }

        /// <summary>
        /// getDwgTitled
        /// </summary>
        public static int getDwgTitled()
        {
            // The same Int16 unboxing applies here as for the other integer variables.
            return (Int16)AcAp.GetSystemVariable("dwgtitled");
        }


        /// <summary>
        /// getOrthoMode
        /// </summary>
        public static int getOrthoMode()
        {
            return (System.Int16)AcAp.GetSystemVariable("orthoMode");
        }

        /// <summary>
        /// getOsMode
        /// </summary>
        public static int getOsMode()
        {
            return (System.Int16)AcAp.GetSystemVariable("osmode");
        }

        /// <summary>
        /// The value is read as an Int16 and widened, so any value the short can hold is returned
        /// without change.
        /// </summary>
        public static int getPickBox()
        {
            return (Int16)AcAp.GetSystemVariable("pickbox");
        }

        /// <summary>
        /// getProgram
        /// </summary>
        public static string getProgram()
        {
            return (string)AcAp.GetSystemVariable("program");
        }


        /// <summary>
        /// getSaveName
        /// </summary>
        public static string getSaveName()
        {
            return (string)AcAp.GetSystemVariable("savename");
        }

        /// <summary>
        /// getScreenSize
        /// </summary>
        public static Point2d getScreenSize()
        {
            // This is unboxed as Point2d, so the variable must be stored as exactly that struct.
            return (Point2d)AcAp.GetSystemVariable("screensize");
        }

        public static int getViewMode()
        {
            // The raw number is passed back with no check on its range.
            return (Int16)AcAp.GetSystemVariable("viewmode");
        }

        /// <summary>
        /// getViewCtr
        /// </summary>
        public static Point3d getViewCtr()
        {
            // This is unboxed as Point3d, the same exact-type rule as the other point getters.
            return (Point3d)AcAp.GetSystemVariable("viewctr");
        }

        /// <summary>
        /// getViewSize
        /// </summary>
        public static double getViewSize()
        {
            // This is unboxed as double; a boxed float or int would throw here.
            return (double)AcAp.GetSystemVariable("viewsize");
        }

        /// <summary>
        /// getVsMax
        /// </summary>
        public static Point3d getVsMax()
        {
            return (Point3d)AcAp.GetSystemVariable("vsmax");
        }

        /// <summary>
        /// getVsMin
        /// </summary>
        public static Point3d getVsMin()
        {
            // This pairs with getVsMax; the two are read separately, so each call queries AutoCAD
            // again.
            return (Point3d)AcAp.GetSystemVariable("vsmin");
        }

        /// <summary>
        /// isModelSpace
        /// </summary>
        public static bool isModelSpace()
        {
            // The C# == on strings is ordinal and case-sensitive, so only the exact text "Model"
            // returns true and every layout name returns false.
            if (getCTab() == "Model")
            {
                return true;
            }
            else
            {
                return false;
            }
        }
    }
}
