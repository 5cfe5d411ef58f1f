/*
 * Writes system variables through Application.SetSystemVariable. attmode and osmode take raw
 * integers, and orthoMode takes either an int or a bool mapped to 1 or 0. The named helpers only
 * fix the value passed on; for example, setAttModeOn passes 2, and setOrthoModeOff passes 0
 * through the bool overload.
 */
using System.Windows.Forms;
using AcAp = Autodesk.AutoCAD.ApplicationServices.Application;
using Autodesk.AutoCAD.EditorInput;
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.Geometry;

namespace aCommon
{
    /// <summary>
    /// System Variables Set as read/write only
    /// </summary>
    public class SysVarsSet
    {
        public static void setAttMode(int value)
        {
            // The int goes through boxed as Int32 with no range check, so it is up to
            // SetSystemVariable to accept or reject the value.
            AcAp.SetSystemVariable("attmode", value);
        }

        public static void setAttModeOff()
        {
            setAttMode(0);
        }

        public static void setAttModeNormal()
        {
            setAttMode(1);
        }

        public static void setAttModeOn()
        {
            setAttMode(2);
        }

        public static void setOsMode(int value)
        {
            AcAp.SetSystemVariable("osmode", value);
        }

        public static void setOrthoMode(bool on)
        {
            if (on == true)
            {
                AcAp.SetSystemVariable("orthoMode", 1);
            }
            else
            {
                AcAp.SetSystemVariable("orthoMode", 0);
            }
        }

        /// <summary>
        /// This overload writes any int unchanged, while the bool overload only ever writes 0 or 1.
        /// </summary>
        public static void setOrthoMode(int value)
        {
            AcAp.SetSystemVariable("orthoMode", value);
        }

        public static void setOrthoModeOn()
        {
            setOrthoMode(true);
        }

        public static void setOrthoModeOff()
        {
            setOrthoMode(false);
        }
    }
}
