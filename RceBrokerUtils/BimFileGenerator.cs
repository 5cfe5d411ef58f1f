/*
 * Thin static entry points that forward converter initialization and RFA creation to RceBroker;
 * CreateRfaFile always passes true as the fifth argument.
 */
using System.Collections.Generic;

namespace RceBrokerUtils
{
    public static class BimFileGenerator
    {
        public static void EnsureInitRce(string broker, string host, string rcePath, int locale)
        {
            RceBroker.Init(broker, host, rcePath, locale);
        }

        public static string CreateRfaFile(string rfaFileName, string dwgFileName, string xmlFileName, bool isMetric, List<string> warnings)
        {
            return RceBroker.CreateRfaFile(rfaFileName, dwgFileName, xmlFileName, isMetric, true, warnings);
        }
    }
}
