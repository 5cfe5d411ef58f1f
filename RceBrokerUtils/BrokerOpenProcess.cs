using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO;

namespace RceBrokerUtils
{
    /// <summary>
    /// A converter process: subclasses supply the arguments and the OnStarting and OnExit hooks
    /// that BackgroundBroker calls around Start.
    /// </summary>
    public abstract class BrokerProcess : Process
    {
        public abstract void OnStarting();
        public abstract BrokerResult OnExit(ErrorCollection errors);

        protected bool IsBroker2024OrHigher { get; private set; }

        public string[] CommandLine
        {
            get => _commandLine;
            // Needs BrokerInitializationInfo to be initialized, because the broker version and
            // start info are read from it. A null value leaves StartInfo unset, which is how
            // subclasses defer building their arguments.
            protected set
            {
                // A file major version above 23 is treated as broker 2024 or later.
                IsBroker2024OrHigher = (BrokerInfo.MajorVersion(BrokerInitializationInfo.BrokerExe) > 23);
                _commandLine = value;

                if (_commandLine != null)
                {
                    StartInfo = new ProcessStartInfo(
                       BrokerInitializationInfo.BrokerExe,
                       ToCommandLine(_commandLine))
                    {
                        UseShellExecute = false,
                        WindowStyle = ProcessWindowStyle.Hidden,
                        CreateNoWindow = true,
                        RedirectStandardOutput = true,
                        RedirectStandardError = true,
                        WorkingDirectory = BrokerInitializationInfo.RcePath
                    };

                    // Start rceBroker and rceHost with the initial environment variables
                    var vars = EnvironmentUtils.GetInitialEnvironmentVariables();
                    // Replaces the inherited environment completely with the initial variables;
                    // when they are null, the current environment is used.
                    if (vars != null)
                    {
                        StartInfo.Environment.Clear();
                        foreach (System.Collections.DictionaryEntry item in vars)
                        {
                            StartInfo.Environment.Add(item.Key.ToString(), item.Value.ToString());
                        }
                    }
                }
            }
        }
        private string[] _commandLine;

        protected BrokerProcess(params string[] commandLine)
        {
            CommandLine = commandLine;
        }

        public virtual bool ConsumeBrokerOutput => false;
        public virtual bool ConsumeBrokerErrors => true;
        public virtual void SelfDestroy()
        {
            Kill();
        }
        private static string ToCommandLine(IEnumerable<string> args)
        {
            var line = new System.Text.StringBuilder();
            foreach (var arg in args)
            {
                // Every argument is wrapped in quotes without escaping, so an argument that itself
                // contains a quote character would break the command line.
                line.Append($"\"{arg}\" ");
            }
            return line.ToString();
        }

        static class BrokerInfo
        {
            /// <summary>
            /// Caches the version per path, compared case-insensitively. The dictionary is not
            /// synchronized.
            /// </summary>
            static Dictionary<string, int> _brokerVersions = new Dictionary<string, int>(StringComparer.OrdinalIgnoreCase);
            public static int MajorVersion(string brokerPath)
            {
                if (!_brokerVersions.TryGetValue(brokerPath, out var version))
                {
                    version = FileVersionInfo.GetVersionInfo(brokerPath).FileMajorPart;
                    _brokerVersions.Add(brokerPath, version);
                }
                return version;
            }
        }
    }

    public class BrokerWithProgressBarProcess : BrokerProcess
    {
        public BrokerWithProgressBarProcess(string[] commandLine)
          : base(commandLine)
        {

        }

        public override void OnStarting()
        {
        }

        /// <summary>
        /// Hides the progress bar on the UI thread; the result is always empty.
        /// </summary>
        public override BrokerResult OnExit(ErrorCollection errors)
        {
#if WPF
            if (!RceBroker.ProgressBarExists || RceBroker.RCEProgressBar == null)
            {
                return BrokerResult.Empty;
            }

            if (System.Windows.Application.Current?.Dispatcher != null)
            {
                System.Windows.Application.Current.Dispatcher.BeginInvoke(new Action(() =>
                   {
                       RceBroker.RCEProgressBar.Hide();
                   }));
            }
#endif

            return BrokerResult.Empty;
        }

        /// <summary>
        /// Also kills the first host process, since killing only the broker can leave the host
        /// running; failures there are ignored.
        /// </summary>
        public override void SelfDestroy()
        {
            base.SelfDestroy();
            var processes = RceBroker.HostProcesses;
            if (processes != null && processes.Length != 0)
            {
                try
                {
                    var process = processes[0];
                    process.Kill();
                    process.WaitForExit();
                }
                catch
                {
                }
            }
        }
    }

    public class BrokerInitProcess : BrokerProcess
    {
        int _beforeCount;
        DateTime _startTime;

        public BrokerInitProcess()
            : base(new string[] { "INIT", BrokerInitializationInfo.RcePath, $"/PID={BrokerInitializationInfo.ProcessId}", $"/LANGUAGE={BrokerInitializationInfo.Locale}" })
        {
        }

        public override void OnStarting()
        {
            // The host count taken before start lets OnExit tell whether INIT actually launched a
            // host.
            _beforeCount = RceBroker.GetRceHostCounts();
            _startTime = DateTime.Now;
        }

        /// <summary>
        /// Init telemetry is sent on error, or when the host count changed; an INIT with no error
        /// and no new host sends nothing.
        /// </summary>
        public override BrokerResult OnExit(ErrorCollection errors)
        {
            // Peek is used rather than Clear so the errors stay queued and still fail the chain in
            // BackgroundBroker.
            var output = errors.Peek(";");
            if (!string.IsNullOrEmpty(output))
            {
                ADPUtils.ReportRceInit(DateTime.Now - _startTime, output);
            }
            else if (RceBroker.GetRceHostCounts() != _beforeCount)
            {
                ADPUtils.ReportRceInit(DateTime.Now - _startTime, null);
            }
            return BrokerResult.FromResult(true);
        }
    }

    public class BrokerOpenProcess : BrokerProcess
    {
        internal DateTime _startTime;

        /// <summary>
        /// Progress is requested in base64, which TryDecode in BackgroundBroker reverses line by
        /// line.
        /// </summary>
        public BrokerOpenProcess(string fileName) : base(new string[] { "OPEN", fileName, "/PROGRESS=base64" })
        {
        }

        public override bool ConsumeBrokerOutput => true;

        public override void OnStarting()
        {
            _startTime = DateTime.Now;
        }

        /// <summary>
        /// Only failures are reported here; a successful open is reported by BrokerInfoProcess
        /// using this process's start time.
        /// </summary>
        public override BrokerResult OnExit(ErrorCollection errors)
        {
            var output = errors.Peek(";");
            if (!string.IsNullOrEmpty(output))
            {
                ADPUtils.ReportOpen(DateTime.Now - _startTime, null, output);
            }
            return BrokerResult.FromResult(true);
        }
    }

    public class BrokerInfoProcess : BrokerProcess
    {
        TempFolder _tempFolder;
        readonly string _xml;

        /// <summary>
        /// The base constructor gets null so that no start info is built until the temp XML path is
        /// known.
        /// </summary>
        public BrokerInfoProcess(string fileName, BrokerOpenProcess openProcess) : base(null)
        {
            OpenProcess = openProcess;
            _tempFolder = new TempFolder(false);
            _xml = Path.Combine(_tempFolder.Location, "Info.xml");
            CommandLine = (new string[] { "INFO", fileName, _xml });
        }

        #region IDisposable Support
        private bool _disposedValue = false;
        protected override void Dispose(bool disposing)
        {
            if (!_disposedValue)
            {
                if (disposing)
                {
                    _tempFolder?.Dispose();
                }
                _disposedValue = true;
            }
            base.Dispose(disposing);
        }
        #endregion
        private BrokerOpenProcess OpenProcess { get; }

        public override void OnStarting()
        {
            _tempFolder.Create();
        }

        public override BrokerResult OnExit(ErrorCollection errors)
        {
            var xmlObj = File.Exists(_xml) ? File.ReadAllText(_xml) : null;
            if (xmlObj != null)
            {
                var info = XmlStringSerializer.FromXmlString<RevitDocumentStatistics>(xmlObj);
                // The elapsed time covers both the open and info steps, measured from the open
                // process's start.
                ADPUtils.ReportOpen(DateTime.Now - OpenProcess._startTime, info, null);
            }

            // Disposes the temp folder now and nulls the field so that Dispose will not dispose it
            // a second time.
            using (_tempFolder)
            {
                _tempFolder = null;
            }
            return BrokerResult.FromResult(true);
        }
    }

    public class BrokerCreateEverythingView : BrokerProcess
    {
        /// <summary>
        /// Fixed name that ADPUtils.ReportImport matches by ordinal comparison to recognize imports
        /// of this view.
        /// </summary>
        public const string NewViewName = "1031E3D05AFE4D6982E4-8752F3F538A9";
        public BrokerCreateEverythingView(string fileName) : base(new string[] { "CREATE3DVIEW", fileName, NewViewName })
        {
        }

        public override void OnStarting()
        {
        }

        public override BrokerResult OnExit(ErrorCollection errors)
        {
            return BrokerResult.FromResult(true);
        }
    }

    public class BrokerViewsProcess : BrokerProcess
    {
        TempFolder _tempFolder;
        readonly string _xml;

        public BrokerViewsProcess(string fileName) : base(null)
        {
            _tempFolder = new TempFolder(false);
            _xml = Path.Combine(_tempFolder.Location, "Views.xml");
            CommandLine = (new string[] { "VIEWS", fileName, _xml });
        }

        #region IDisposable Support
        private bool _disposedValue = false;
        protected override void Dispose(bool disposing)
        {
            if (!_disposedValue)
            {
                if (disposing)
                {
                    _tempFolder?.Dispose();
                }
                _disposedValue = true;
            }
            base.Dispose(disposing);
        }
        #endregion
        public Dictionary<long, string> Views { get; private set; }

        public override void OnStarting()
        {
            _tempFolder.Create();
        }

        public override BrokerResult OnExit(ErrorCollection errors)
        {
            var xmlObj = File.Exists(_xml) ? File.ReadAllText(_xml) : null;
            if (xmlObj != null)
            {
                Views = new Dictionary<long, string>();
                // Duplicate view ids in the XML would make Add throw.
                var views = XmlStringSerializer.FromXmlString<IdWithName[]>(xmlObj);
                foreach (var view in views)
                {
                    Views.Add(view.Id, view.Name);
                }
            }
            using (_tempFolder)
            {
                _tempFolder = null;
            }
            // Views stays null when the converter wrote no XML.
            return BrokerResult.FromResult(Views);
        }
    }

    public class BrokerImageProcess : BrokerProcess
    {
        /// <summary>
        /// The excluded categories are not passed to the converter.
        /// </summary>
        public BrokerImageProcess(string fileName, string jpgName, long viewId, List<long> excludedCats)
            : base(new string[] { "IMAGE", fileName, jpgName, $"/ViewId={viewId}" })
        {
            JpgName = jpgName;
        }

        public string JpgName { get; }

        public override void OnStarting()
        {
        }

        public override BrokerResult OnExit(ErrorCollection errors)
        {
            return BrokerResult.Empty;
        }
    }

    public class BrokerElementsCountProcess : BrokerProcess
    {
        TempFolder _tempFolder;
        readonly string _xml;
        readonly string _RevitFileName;
        readonly long _viewId;
        readonly List<long> _excludedCategories;

        /// <summary>
        /// -1 means the count was never read, either before exit or because no XML was produced.
        /// </summary>
        public int ElementsCount = -1;
        public List<IdWithName> Categories = new List<IdWithName>();

        public BrokerElementsCountProcess(string fileName, long viewId, List<long> excludedCats) : base(null)
        {
            _RevitFileName = fileName;
            _viewId = viewId;
            _excludedCategories = excludedCats;

            _tempFolder = new TempFolder(false);
            _xml = Path.Combine(_tempFolder.Location, "elements.xml");

            CommandLine = (new string[] { "VIEWINFO", fileName, _xml, $"/ViewId={viewId}" });
        }

        #region IDisposable Support
        private bool _disposedValue = false;
        protected override void Dispose(bool disposing)
        {
            if (!_disposedValue)
            {
                if (disposing)
                {
                    _tempFolder?.Dispose();
                }
                _disposedValue = true;
            }
            base.Dispose(disposing);
        }
        #endregion
        public override void OnStarting()
        {
            _tempFolder.Create();
        }

        public override BrokerResult OnExit(ErrorCollection errors)
        {
            var elements = -1;
            var xmlObj = File.Exists(_xml) ? File.ReadAllText(_xml) : null;
            if (xmlObj != null)
            {
                var view = XmlStringSerializer.FromXmlString<Revit3DViewStatistics>(xmlObj);
                elements = view.ElementsCount;
                Categories = view.Categories;

                // Since this is a very expensive operation, cache the result
                CachingFolder.SetElementsCount(_RevitFileName, _viewId, _excludedCategories, elements);
            }

            using (_tempFolder)
            {
                _tempFolder = null;
            }

            ElementsCount = elements;
            return BrokerResult.FromResult(elements);
        }
    }
}
