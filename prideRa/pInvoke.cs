using Autodesk.AutoCAD.DatabaseServices;

namespace prideRa
{
    /// <summary>
    /// Calls into the host program: the registry key of the running product (such as
    /// Software\Autodesk\AutoCAD\R23.1\ACAD-3001:409).
    /// </summary>
    public static class pInvoke
    {
        public static string GetProductKey()
        {
            return HostApplicationServices.Current.UserRegistryProductRootKey;
        }
    }
}
