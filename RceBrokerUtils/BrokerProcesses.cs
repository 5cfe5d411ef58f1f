/*
 * Each class is a fixed command line for one broker verb, given to the base class at construction,
 * plus start and exit hooks that mostly do nothing and return BrokerResult.Empty.
 * BrokerShutDownProcess is the one with real hooks: it counts live host processes before the run
 * and, after it, waits briefly for that count to drop.
 */
using System.Collections.Generic;

namespace RceBrokerUtils
{
    public class BrokerCreateRvtProcess : BrokerProcess
    {
        public BrokerCreateRvtProcess(string rvtFileName, string revitTemplate, string atfFileName, bool metric, int rvtStructure, string guid) : base(GenerateArgs(rvtFileName, revitTemplate, atfFileName, metric, rvtStructure, guid))
        {
        }

        /// <summary>
        /// Positional arguments come first and switches after; for example, metric true and mode 2
        /// give "/Metric=True" and "/DirectShapeCreationMode=2". "/Template=" is appended last, and
        /// only when the template is not blank.
        /// </summary>
        private static string[] GenerateArgs(string rvtFileName, string revitTemplate, string atfFileName, bool metric, int rvtStructure, string guid)
        {
            var list = new List<string>(new[] { "CreateRVT", rvtFileName, atfFileName, string.Format("/Metric={0}", metric), string.Format("/DirectShapeCreationMode={0}", rvtStructure), "/Guid=" + guid });

            if (!string.IsNullOrWhiteSpace(revitTemplate))
            {
                list.Add("/Template=" + revitTemplate);
            }

            return list.ToArray();
        }

        public override void OnStarting()
        {
        }

        public override BrokerResult OnExit(ErrorCollection errors)
        {
            return BrokerResult.Empty;
        }
    }

    public class BrokerCreateIFCProcess : BrokerProcess
    {
        /// <summary>
        /// The output path is the input path with its extension swapped, so model.rvt yields
        /// model.ifc in the same folder.
        /// </summary>
        public BrokerCreateIFCProcess(string rvtFileName, string ifcFormat) : base(new[] { "CreateIFC", rvtFileName, System.IO.Path.ChangeExtension(rvtFileName, ".ifc"), "/Version=" + ifcFormat })
        {
        }

        public override bool ConsumeBrokerOutput => true;

        public override void OnStarting()
        {
        }

        public override BrokerResult OnExit(ErrorCollection errors)
        {
            return BrokerResult.Empty;
        }
    }

    public class BrokerCreateRFAProcess : BrokerProcess
    {
        public BrokerCreateRFAProcess(string rfaFileName, string dwgFileName, string xmlFileName,
            bool metric) : base(new[] { "CreateRFA", rfaFileName, dwgFileName, xmlFileName, string.Format("/Metric={0}", metric) })
        {
        }

        public override bool ConsumeBrokerOutput => true;

        public override void OnStarting()
        {
        }

        public override BrokerResult OnExit(ErrorCollection errors)
        {
            return BrokerResult.Empty;
        }
    }

    public class BrokerUpdateRvtProcess : BrokerProcess
    {
        public BrokerUpdateRvtProcess(string rvtFileName, string atfFileName, int rvtStructure, string guid) : base(new[] { "UpdateRVT", rvtFileName, atfFileName, string.Format("/DirectShapeCreationMode={0}", rvtStructure), "/Guid=" + guid })
        {
        }

        public override void OnStarting()
        {
        }

        public override BrokerResult OnExit(ErrorCollection errors)
        {
            return BrokerResult.Empty;
        }
    }

    public class BrokerVersionProcess : BrokerProcess
    {
        private string _xmlFile;

        /// <summary>
        /// OnExit checks for this same path and reads the file when it exists; a missing file is
        /// not treated as an error.
        /// </summary>
        public BrokerVersionProcess(string xmlFile) : base(new[] { "Version", xmlFile })
        {
            this._xmlFile = xmlFile;
        }

        public override void OnStarting()
        {
        }

        public override BrokerResult OnExit(ErrorCollection errors)
        {
            string xml;  
            if (System.IO.File.Exists(_xmlFile))
            {
                xml = System.IO.File.ReadAllText(_xmlFile);
            }
            else
            {
                xml = null;
            }

            return BrokerResult.Empty;
        }
    }

    public class BrokerCloseProcess : BrokerProcess
    {
        public BrokerCloseProcess(string fileName) : base("CLOSE", fileName)
        {
        }

        public override void OnStarting()
        {
        }

        public override BrokerResult OnExit(ErrorCollection errors)
        {
            return BrokerResult.Empty;
        }
    }

    public class BrokerRevitLocationProcess : BrokerProcess
    {
        public BrokerRevitLocationProcess(string fileName, string xmlFile) : base("GETCOORDINATES", fileName, xmlFile)
        {
        }

        public override void OnStarting()
        {
        }

        public override BrokerResult OnExit(ErrorCollection errors)
        {
            return BrokerResult.Empty;
        }
    }

    public class BrokerShutDownProcess : BrokerProcess
    {
        /// <summary>
        /// Number of host processes alive when the shutdown started; zero skips the wait in OnExit.
        /// </summary>
        int _hostsCount;

        public BrokerShutDownProcess() : base("SHUTDOWN")
        {
        }

        public override void OnStarting()
        {
            // Captured before the broker runs, so OnExit has a baseline to compare against.
            _hostsCount = RunningHostsCount();
        }

        private static int RunningHostsCount()
        {
            // A null host list counts as no hosts and gives 0.
            var hosts = RceBroker.HostProcesses;
            int count = 0;
            if (hosts != null)
            {
                foreach (var host in hosts)
                {
                    if (HostStillRunning(host))
                        count++;
                }
            }
            return count;
        }

        /// <summary>
        /// A null host, or any exception from HasExited (such as for a Process object with no
        /// associated process), counts as not running, so the tally never throws.
        /// </summary>
        private static bool HostStillRunning(System.Diagnostics.Process host)
        {
            if (host == null)
                return false;
            try
            {
                return !host.HasExited;
            }
            catch
            {
                return false;
            }
        }

        public override BrokerResult OnExit(ErrorCollection errors)
        {
            // Polls up to six times (i = 0 to 5), sleeping one second after each miss, and stops
            // as soon as fewer hosts are alive than at the start. For example, with a baseline of
            // 2, the first poll sees 2 and sleeps, then the second sees 1 and breaks after about
            // one second. If no host ends, the wait lasts about six seconds and the result is
            // still Empty.
            if (_hostsCount > 0)
            {
                for (int i = 0; i <= 5; i++)
                {
                    var count = RunningHostsCount();
                    if (count < _hostsCount)
                        break; //One or more hosts ended...
                    System.Threading.Thread.Sleep(System.TimeSpan.FromSeconds(1));
                }
            }

            return BrokerResult.Empty;
        }
    }
}
