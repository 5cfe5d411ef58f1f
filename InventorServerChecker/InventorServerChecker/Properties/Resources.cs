/*
 * Keeps the checker's fixed English messages as read-only static properties that return string
 * literals. Names ending in digits mark composite format strings whose placeholders count up from
 * {0}, so a caller must pass that many arguments or formatting throws a FormatException. Entries
 * without digits are printed as they stand.
 */
namespace InventorServerChecker.Properties
{
    /// <summary>
    /// The texts that the checker prints. Format items are filled by Report and Console.WriteLine.
    /// </summary>
    internal static class Resources
    {
        internal static string Assembly => "Assembly";
        internal static string CannotDetermineInventorServerLocationToOpen0 => "Cannot determine the Inventor Server location to open {0}";
        internal static string Creating0 => "Creating {0}";
        internal static string CreatingEnvironment0 => "Creating {0} environment";
        internal static string Drawing => "Drawing";
        internal static string EnvironmentOk0 => "{0} environment OK";
        /// <summary>
        /// This text takes two arguments: {0} goes into the middle of the sentence, and {1} follows
        /// the colon.
        /// </summary>
        internal static string ExceptionCreatingDocument01 => "Exception creating the {0} document: {1}";
        internal static string ExceptionHiveSDK0 => "Exception from the engine manager: {0}";
        /// <summary>
        /// X8 writes the first argument as eight uppercase hex digits, padded with zeros, so 255
        /// prints as 0x000000FF; the argument must be an integer type, or formatting throws.
        /// </summary>
        internal static string ExceptionOpeningDocument01 => "Exception opening the document (0x{0:X8}): {1}";
        internal static string File0WasLastTimeSavedWith1 => "File {0} was last saved with {1}";
        internal static string File0WillBeOpenedWithInventorServerInstalledAt1 => "File {0} will be opened with the Inventor Server installed at {1}";
        internal static string FileCreated => "File created";
        internal static string HiveEngineIsNotInstalled => "The engine is not installed";
        internal static string InstalledAt0 => "Installed at {0}";
        /// <summary>
        /// The two leading spaces indent this line and the next beneath the Usage heading, and the
        /// angle-bracket parts are literal text, not format items.
        /// </summary>
        internal static string InventorCheckerExeFInventorFileName => "  InventorServerChecker.exe -f [-r] <Inventor file name>";
        internal static string InventorCheckerExeYYear => "  InventorServerChecker.exe -y [-r] <year>";
        internal static string InventorServer0HasBeenCreated => "{0} has been created";
        internal static string InventorServer0IsNotInstalledCorrectly => "Inventor Server {0} is not installed correctly";
        internal static string InventorServerChecker => "Inventor Server Checker";
        internal static string InventorServerIsNotInstalledCorrectly => "Inventor Server is not installed correctly";
        internal static string Part => "Part";
        internal static string PressAnyKeyToEnd => "Press any key to end";
        internal static string RfaFileCreated => "RFA file created";
        internal static string RvtFileCreated => "RVT file created";
        internal static string Saving0 => "Saving {0}";
        internal static string TestingRce => "Testing the Revit exports";
        internal static string TestsFailed => "Tests failed";
        internal static string TestsPassed => "Tests passed";
        internal static string Usage => "Usage (-r also exports RFA and RVT files):";
    }
}
