/*
 * Shared silent-mode flag, set by a /s startup argument and passed by reference to the setup
 * runner.
 */
namespace AlneVo
{
    public static class ToolpakSetupHost
    {
        /// <summary>
        /// A field rather than a property, so callers can pass it with ref.
        /// </summary>
        public static bool IsSilent = false;
    }
}
