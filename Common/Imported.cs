// Names of Common that 012_prideRa's files import (using static / using alias / using namespace)
// without calling a member of them; they stand here so that those using lines resolve.
namespace Common
{
    public static class message { }
    public static class convert { }
    public static class gather { }
    public static class switches { }
    public static class StringLib { }
    public static class sysVars { }
}

namespace Common.Numbers
{
    public static class Numbers { }
}
