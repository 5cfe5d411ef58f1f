// Names that files import (using / using static) without using a member of them: pfStructures
// (025 pmAccess.cs, pmAccess64.cs, progressBar.cs), psCommon.psColorProps.propControl and
// psCommon.settings.readSettings (012 optionCopyForm.cs). Each is an empty class so that the
// using lines resolve.
namespace pfStructures
{
    public static class pfStructures { }
}

namespace psCommon.psColorProps
{
    public static class propControl { }
}

namespace psCommon.settings
{
    public static class readSettings { }
}
