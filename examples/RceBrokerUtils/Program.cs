using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using RceBrokerUtils;

namespace RceBrokerExample
{
    /// <summary>
    /// Opens a model (args[0], default the example Office.rvt beside the program) through the broker
    /// program beside it (RceBroker.exe, the stand-in), with a temporary RCE folder, and prints the
    /// document info (reported through ADPUtils.ADPWrite) and its 3D views.
    /// </summary>
    static class Program
    {
        static int Main(string[] args)
        {
            string model = Path.GetFullPath(args.Length > 0 ? args[0] : Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Office.rvt"));
            string broker = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "RceBroker.exe");
            string rcePath = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "rce")).FullName;
            RceBroker.Init(broker, broker, rcePath, 1033);
            ADPUtils.InventorLocale = 1033;
            ADPUtils.ADPWrite = (waypoint, subtype, values) =>
            {
                Console.WriteLine(subtype + ":");
                foreach (var value in values.OrderBy(v => v.Key)) Console.WriteLine("  " + value.Key + " = " + value.Value);
            };
            var result = RceBroker.Get3DViews(model, true);
            RceBroker.Shutdown(true);
            if (result.HasError)
            {
                Console.WriteLine("Error: " + result.Error.Message);
                return 1;
            }
            Console.WriteLine("3D views of " + model + ":");
            foreach (var view in (Dictionary<long, string>)result.Result) Console.WriteLine("  " + view.Key + "  " + view.Value);
            return 0;
        }
    }
}
