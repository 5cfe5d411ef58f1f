/*
 * Static, writable defaults for jamb drawing: registry path, on/off flag, sizes and preset lists.
 */
namespace dordeLin
{
    class defaults
    {
        public static string softwareName = "doorWindowJambs";
        /// <summary>
        /// Static fields initialize in textual order, so softwareName must stay declared above this
        /// line.
        /// </summary>
        public static string regFolder = @"Software\" + psCommon.Methods.companyName + @"\" + softwareName;
        public static bool drawJambs = true;
        public static double jambWidth = 0.0;
        public static double jambDepth = 0.0;
        public static double[] defaultJambWidths = { 1.0, 1.5, 2.0, 2.5, 3.0 };
        public static double[] defaultJambDepths = { 1.0, 1.5, 2.0, 2.5, 3.0, 3.5, 4.0, 4.5, 5.0, 5.50, 6.0 };
    }
}
