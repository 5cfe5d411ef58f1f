// Names of aCommon that the parts import (using / using static) without using a member of them:
// aCommon.Visual_Props (022 Methods.cs), aCommon.beta and aCommon.Extensions (004),
// aCommon.Forms (026 wallJig2.cs), aCommon.sysvars (012 Convert2DTo3D.cs) and
// aCommonCollections (025 pmAccess.cs). Each namespace holds one empty class so that the using
// lines resolve.
namespace aCommon
{
    public static class sysvars { }
}

namespace aCommon.Visual_Props
{
    public static class Visual_Props { }
}

namespace aCommon.beta
{
    public static class beta { }
}

namespace aCommon.Extensions
{
    public static class Extensions { }
}

namespace aCommon.Forms
{
    public static class Forms { }
}

namespace aCommonCollections
{
    public static class aCommonCollections { }
}
