/*
 * Keeps a few string names in public static fields, read through the class itself; the constructor
 * does nothing.
 */
namespace Autodesk.iLogic.Exec
{
    public class iLogicVaultNames
    {
        public iLogicVaultNames()
        {
        }

        public static string iLogicVault = "iLogicVault";
        public static string QuickstartiLogicLibrary = "QuickstartiLogicLibrary.dll";
        public static string QuickstartiLogicLibrary_nonJALRANIX = "QuickstartiLogicLibrary-non-JALRANIX.dll";
    }
}
