using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.Drawing;
using System.IO;
using System.IO.Compression;
using System.Runtime.Remoting.Contexts;
using System.Xml.Serialization;

namespace RceBrokerUtils
{
    public static partial class RceBroker
    {
#if WPF
        /// <summary>
        /// Created lazily by RCEProgressBar and set back to null by CloseProgressBar.
        /// ProgressBarExists tests it without creating a window.
        /// </summary>
        private static RceBrokerProgressBar _progressBar;
#endif
        /// <summary>
        /// Set once by ExtractRevitVersions. It stays null, and is retried, while no version file
        /// has been produced.
        /// </summary>
        private static TranslationInfo _translationInfo;

        /// <summary>
        /// Always returns true. A failure here can only surface as an exception.
        /// </summary>
        public static bool Init(string rceBroker, string rceHost, string rcePath, int locale)
        {
            BrokerInitializationInfo.Init(rceBroker, rceHost, rcePath, locale);
            return true;
        }

        public static void UnlockExecutable()
        {
            BrokerInitializationInfo.UnlockExecutable();
        }

        public static string RcePath
        {
            get { return BrokerInitializationInfo.RcePath; }
        }

        public static int InventorLocale
        {
            get { return BrokerInitializationInfo.InventorLocale; }
            set { BrokerInitializationInfo.InventorLocale = value; }
        }

        public static void SetRceLocale(int locale)
        {
            BrokerInitializationInfo.Locale = locale;
        }

        /// <summary>
        /// Only processes whose main module path matches the configured host executable are
        /// counted, so unrelated processes with the same name are left out. Any failure, such as
        /// being denied access to another process's module, ends the scan and returns whatever was
        /// collected so far.
        /// </summary>
        public static Process[] HostProcesses
        {
            get
            {
                var processes = new List<Process>();
                try
                {
                    var hostExe = Path.GetFullPath(BrokerInitializationInfo.HostExe);
                    foreach (var process in Process.GetProcessesByName(Path.GetFileNameWithoutExtension(hostExe)))
                        if (process.MainModule != null && string.Equals(process.MainModule.FileName, hostExe, StringComparison.OrdinalIgnoreCase))
                            processes.Add(process);
                }
                catch
                {
                }

                return processes.ToArray();
            }
        }

        public static int GetRceHostCounts()
        {
            try
            {
                return HostProcesses.Length;
            }
            catch
            {
                return 0;
            }
        }


        /// <summary>
        /// Does nothing when no job exists or the current job already has a Result. Otherwise it
        /// requests cancellation and blocks until the worker stops.
        /// </summary>
        public static void AbortActiveJob()
        {
            if (BackgroundBroker.Instance == null)
                return;

            if (BackgroundBroker.Instance.Result != null)
                return;

            BackgroundBroker.Instance.CancelAsync();

            BackgroundBroker.Instance.Wait();
        }

        public static void WaitBrokersToComplete()
        {
            if (BackgroundBroker.Instance != null)
                BackgroundBroker.Instance.Wait();
        }
        /// <summary>
        /// Order is init, open, then info. The info step receives the open step instance itself.
        /// </summary>
        static IEnumerable<BrokerProcess> OpenSequence(string fileName)
        {
            var openProcess = new BrokerOpenProcess(fileName);
            return new List<BrokerProcess>
                {
                    new BrokerInitProcess(),
                    openProcess,
                    new BrokerInfoProcess(fileName, openProcess),
                };
        }

        /// <summary>
        /// Same pattern as the other job methods: non-blocking calls return null at once, and
        /// blocking calls wait and return the job's result.
        /// </summary>
        public static BrokerResult Get3DViews(string fileName, bool blocking)
        {
            var listBroker = new List<BrokerProcess>(OpenSequence(fileName))
                {
                    new BrokerCreateEverythingView(fileName),
                    new BrokerViewsProcess(fileName),
                };

            var broker = new BackgroundBroker(listBroker);
            broker.RunWorkerAsync();

            if (!blocking)
                return null;

            return broker.Wait();
        }

        /// <summary>
        /// The category filter is applied to the view before rendering, so the image reflects
        /// excludedCats.
        /// </summary>
        public static BrokerResult CreateImage(string fileName, string jpgName, long viewId, List<long> excludedCats, bool blocking)
        {
            var listBroker = new List<BrokerProcess>
                {
                    new BrokerInitProcess(),
                    new BrokerExcludeCategoryProcess(fileName, viewId, excludedCats),
                    new BrokerImageProcess(fileName, jpgName, viewId, excludedCats),
                };

            BackgroundBroker broker = new BackgroundBroker(listBroker);
            broker.RunWorkerAsync();

            if (!blocking)
                return null;

            return broker.Wait();
        }

        public static BrokerResult CreateIFC(string rvtFileName, string ifcFormat, bool blocking)
        {
            var listBroker = new List<BrokerProcess>
                {
                    new BrokerInitProcess(),
                    new BrokerOpenProcess(rvtFileName),
                    new BrokerCreateIFCProcess(rvtFileName,ifcFormat),
                };

            BackgroundBroker broker = new BackgroundBroker(listBroker);
            broker.RunWorkerAsync();

            if (!blocking)
                return null;

            return broker.Wait();
        }
        /// <summary>
        /// When not blocking, the count is read while the job may still be running. It is whatever
        /// the count step holds at that moment.
        /// </summary>
        public static int GetElementsCount(string fileName, long viewId, List<long> excludedCats, bool blocking)
        {
            var countProcess = new BrokerElementsCountProcess(fileName, viewId, excludedCats);

            var broker = new BackgroundBroker(new List<BrokerProcess>
                {
                    new BrokerInitProcess(),
                    new BrokerExcludeCategoryProcess(fileName, viewId, excludedCats),
                    countProcess,
                });
            broker.RunWorkerAsync();

            if (blocking)
                broker.Wait();

            return countProcess.ElementsCount;
        }

        public static string CalculateJpgFileName(string fileName, long viewId, List<long> excludedCats)
        {
            return CachingFolder.GetJpegFileName(fileName, viewId, excludedCats);
        }
        public static bool ImageAndCountAreAvailable(string fileName, long viewId, List<long> excludedCats, out string imageFile, out int elementsCount)
        {
            return ListBrokersImageCount.IsAllCached(fileName, viewId, excludedCats, out imageFile, out elementsCount);
        }

        /// <summary>
        /// Only starts the job. The out values are always string.Empty and -1. Results are read
        /// later through ListBrokersImageCount.Instance.
        /// </summary>
        public static void GetImageAndCount(string fileName, long viewId, List<long> excludedCats, out string imageFile, out int elementsCount)
        {
            imageFile = string.Empty;
            elementsCount = -1;

            var broker = new BackgroundBroker(new ListBrokersImageCount(fileName, viewId, excludedCats));
            broker.RunWorkerAsync();
        }

        /// <summary>
        /// Runs the count step with no exclusions and no filter step, so Categories covers the
        /// whole view. Non-blocking callers get whatever the step holds when it returns.
        /// </summary>
        public static List<IdWithName> GetCategories(string fileName, long viewId, bool blocking)
        {
            var countProcess = new BrokerElementsCountProcess(fileName, viewId, new List<long>());

            var broker = new BackgroundBroker(new List<BrokerProcess>
                {
                    new BrokerInitProcess(),
                    countProcess,
                });
            broker.RunWorkerAsync();

            if (blocking)
                broker.Wait();

            return countProcess.Categories;
        }

        /// <summary>
        /// .rvt files are opened before the location step and closed after it; other extensions go
        /// straight to it. The temporary folder is deleted when the using block ends, so the XML is
        /// read inside the block. With no result file, a default info with null points is returned.
        /// </summary>
        public static RevitPositioningInfo GetRevitLocationInfo(string fileName, bool blocking)
        {
            using (var tempFolder = new TempFolder(true))
            {
                var locationXmlPath = Path.Combine(tempFolder.Location, "Location.xml");
                var isRvtFile = string.Equals(Path.GetExtension(fileName), ".rvt", StringComparison.OrdinalIgnoreCase);

                var brokerProcesses = new List<BrokerProcess>() { new BrokerInitProcess() };
                if (isRvtFile)
                    brokerProcesses.Add(new BrokerOpenProcess(fileName));

                brokerProcesses.Add(new BrokerRevitLocationProcess(fileName, locationXmlPath));

                if (isRvtFile)
                    brokerProcesses.Add(new BrokerCloseProcess(fileName));

                BackgroundBroker broker = new BackgroundBroker(brokerProcesses);

                broker.RunWorkerAsync();
                if (blocking)
                    broker.Wait();

                RevitPositioningInfo info = new RevitPositioningInfo();
                if (File.Exists(locationXmlPath))
                {
                    info = XmlStringSerializer.FromXmlString<RevitPositioningInfo>(File.ReadAllText(locationXmlPath));
                }
                return info;
            }
        }
        public static BrokerResult ExcludeCategoriesFromView(string fileName, long viewId, List<long> excludedCategories, bool blocking)
        {
            BackgroundBroker broker = new BackgroundBroker(new List<BrokerProcess>
                {
                    new BrokerInitProcess(),
                    new BrokerExcludeCategoryProcess(fileName, viewId, excludedCategories),
                });

            broker.RunWorkerAsync();

            if (!blocking)
                return null;

            return broker.Wait();
        }
        public static bool ProgressBarVisible { get; set; }
        public static bool CloseProgressBarForBrokerTaskComplete { get; set; }
#if WPF
        /// <summary>
        /// Creates the window on first access, so reading this property always yields a window.
        /// </summary>
        public static RceBrokerProgressBar RCEProgressBar
        {
            get
            {
                if (_progressBar == null)
                {
                    _progressBar = new RceBrokerProgressBar("");
                }

                return _progressBar;
            }
        }

        public static bool ProgressBarExists
        {
            get { return _progressBar != null; }
        }

        /// <summary>
        /// Converts the window position from WPF units (96 per inch) to pixels. For example, Left
        /// 100 at 144 DPI gives 150. Returns false with 0,0 when no window exists.
        /// </summary>
        public static bool GetProgressScreenCoordinates(out int x, out int y)
        {
            bool ret = false;
            x = 0;
            y = 0;
            if (ProgressBarExists)
            {
                using (Graphics graphics = Graphics.FromHwnd(IntPtr.Zero))
                {
                    x = (int)((graphics.DpiX / 96) * _progressBar.Left);
                    y = (int)((graphics.DpiX / 96) * _progressBar.Top);
                }

                ret = true;
            }

            return ret;
        }
#endif

        public static bool IsCancelled { get; set; }

#if WPF
        public static void CloseProgressBar()
        {
            if (_progressBar != null)
            {
                _progressBar.Close();
                _progressBar = null;
            }
        }

        /// <summary>
        /// A show request while no job exists is turned into a hide. On the UI thread, ShowDialog
        /// does not return until the window closes. From any other thread, the show or hide is
        /// queued on the application dispatcher, if the host has a WPF application, and the window
        /// is fetched again there.
        /// </summary>
        public static void DisplayProgressBar(bool bVisible)
        {
            if (RCEProgressBar != null)
            {
                lock(RCEProgressBar)
                {
                    // Cleared here so that any close from now on is treated as a user cancel by
                    // Window_Closing.
                    CloseProgressBarForBrokerTaskComplete = false;

                    if (BackgroundBroker.Instance == null)
                        bVisible = false;

                    if(bVisible)
                    {
                        if (RCEProgressBar.Dispatcher.CheckAccess())
                            RCEProgressBar.ShowDialog();
                        else
                        {
                            if (System.Windows.Application.Current?.Dispatcher != null)
                            {
                                System.Windows.Application.Current.Dispatcher.BeginInvoke(new Action(() =>
                                {
                                    if (RCEProgressBar != null)
                                    {
                                        lock (RCEProgressBar)
                                        {
                                            var bar = RCEProgressBar;
                                            if (bar == null)
                                                return;
                                            bar.ShowDialog();
                                        }
                                    }
                                }));
                            }
                        }
                        return;
                    }

                    // Hide
                    if (RCEProgressBar.Dispatcher.CheckAccess())
                        RCEProgressBar.Hide();
                    else
                    {
                        if (System.Windows.Application.Current?.Dispatcher != null)
                        {
                            System.Windows.Application.Current.Dispatcher.BeginInvoke(new Action(() =>
                            {
                                if (RCEProgressBar != null)
                                {
                                    lock (RCEProgressBar)
                                    {
                                        var bar = RCEProgressBar;
                                        if (bar == null)
                                            return;
                                        bar.Hide();
                                    }
                                }
                            }));
                        }
                    }
                }

            }
        }
#endif

        /// <summary>
        /// The job is started before the progress bar is shown. On the UI thread,
        /// DisplayProgressBar may not return until the window closes. The title and label are
        /// queued through the dispatcher because the window belongs to the UI thread.
        /// </summary>
        public static BrokerResult TranslateRevitFile(string fileName, string atfFile, long viewId, bool blocking)
        {
            List<BrokerProcess> listBroker = new List<BrokerProcess>();
            listBroker.Add(new BrokerInitProcess());
            listBroker.Add(new BrokerTranslateProcess(fileName, atfFile, viewId));

#if WPF
            if (System.Windows.Application.Current?.Dispatcher != null)
            {
                System.Windows.Application.Current.Dispatcher.BeginInvoke(new Action(() =>
                {
                    RCEProgressBar.DialogTitle = Properties.Resources.IDS_TU_PROGRESS_BAR_TITLE_TRANSLATE;
                    RCEProgressBar.WorkLabel = fileName;
                }));
            }
#endif

            BackgroundBroker broker = new BackgroundBroker(listBroker);
            broker.RunWorkerAsync();

#if WPF
            RceBroker.DisplayProgressBar(RceBroker.ProgressBarVisible);
#endif

            if (!blocking)
                return null;

            return broker.Wait();
        }

        /// <summary>
        /// Same ordering and progress handling as TranslateRevitFile.
        /// </summary>
        public static BrokerResult UpdateRevitFile(string fileName, string atfFile,string snapshotFile, long viewId, bool blocking)
        {
            List<BrokerProcess> listBroker = new List<BrokerProcess>();
            listBroker.Add(new BrokerInitProcess());
            listBroker.Add(new BrokerUpdateProcess(fileName, atfFile, snapshotFile, viewId));

#if WPF
            if (System.Windows.Application.Current?.Dispatcher != null)
            {
                System.Windows.Application.Current.Dispatcher.BeginInvoke(new Action(() =>
                {
                    RCEProgressBar.DialogTitle = Properties.Resources.IDS_TU_PROGRESS_BAR_TITLE_TRANSLATE;
                    RCEProgressBar.WorkLabel = fileName;
                }));
            }
#endif

            BackgroundBroker broker = new BackgroundBroker(listBroker);
            broker.RunWorkerAsync();

#if WPF
            RceBroker.DisplayProgressBar(RceBroker.ProgressBarVisible);
#endif

            if (!blocking)
                return null;

            return broker.Wait();
        }

        /// <summary>
        /// Blocking calls return string.Empty on success, the localized cancel text, or the patched
        /// error message. Non-blocking calls return null.
        /// </summary>
        public static string CreateRvtFile(string rvtFileName, string revitTemplate, string atfFileName, bool isMetric, int rvtStructure, string guid, bool blocking)
        {
            BackgroundBroker backgroundBroker = new BackgroundBroker(new List<BrokerProcess>
                {
                    new BrokerInitProcess(),
                    new BrokerCreateRvtProcess(rvtFileName, revitTemplate, atfFileName, isMetric, rvtStructure, guid ),
                });

            backgroundBroker.RunWorkerAsync();

            if (blocking)
            {
                string errorString = null;
                var brokerResult = backgroundBroker.Wait();

                if (brokerResult.Cancelled)
                    errorString = Properties.Resources.IDS_CANCEL;
                else if (brokerResult.HasError)
                    errorString = BrokerResult.PatchError(brokerResult.Error.Message);

                if (!string.IsNullOrWhiteSpace(errorString))
                    return errorString;

                return string.Empty;
            }

            return null;
        }

        /// <summary>
        /// warnings is cleared after the wait and filled with host warnings only on success. It
        /// must be non-null when blocking; it is left untouched when not blocking.
        /// </summary>
        public static string CreateRfaFile(string rfaFileName, string dwgFileName, string xmlFileName, bool isMetric, bool blocking, List<string> warnings)
        {
            BackgroundBroker backgroundBroker = new BackgroundBroker(new List<BrokerProcess>
                {
                    new BrokerInitProcess(),
                    new BrokerCreateRFAProcess( rfaFileName, dwgFileName, xmlFileName, isMetric),
                });

            backgroundBroker.RunWorkerAsync();

            if (blocking)
            {
                string errorString = null;
                var brokerResult = backgroundBroker.Wait();

                warnings.Clear();

                if (brokerResult.Cancelled)
                    errorString = Properties.Resources.IDS_CANCEL;
                else if (brokerResult.HasError)
                    errorString = BrokerResult.PatchError(brokerResult.Error.Message);
                else
                    warnings.AddRange(backgroundBroker.RevitWarnings);

                if (!string.IsNullOrWhiteSpace(errorString))
                    return errorString;

                return string.Empty;
            }

            return null;
        }

        /// <summary>
        /// Same return contract as CreateRvtFile.
        /// </summary>
        public static string UpdateRvtFile(string rvtFileName, string atfFileName, int rvtStructure, string guid, bool blocking)
        {
            BackgroundBroker backgroundBroker = new BackgroundBroker(new List<BrokerProcess>
                {
                    new BrokerInitProcess(),
                    new BrokerUpdateRvtProcess(rvtFileName, atfFileName, rvtStructure, guid),
                });

            backgroundBroker.RunWorkerAsync();
          
            if (blocking)
            {
                string errorString = null;
                var brokerResult = backgroundBroker.Wait();

                if (brokerResult.Cancelled)
                    errorString = Properties.Resources.IDS_CANCEL;
                else if (brokerResult.HasError)
                    errorString = BrokerResult.PatchError(brokerResult.Error.Message);

                if (!string.IsNullOrWhiteSpace(errorString))
                    return errorString;

                return string.Empty;
            }

            return null;
        }
        /// <summary>
        /// Always blocks. The parsed result is cached. A run that writes no file returns null, and
        /// the next call tries again.
        /// </summary>
        public static TranslationInfo ExtractRevitVersions()
        {
            if (_translationInfo == null)
            {
                using (var tempFolder = new TempFolder(true))
                {
                    var translationXmlPath = Path.Combine(tempFolder.Location, "version.xml");

                    BackgroundBroker broker = new BackgroundBroker(new List<BrokerProcess>
                    {
                        new BrokerInitProcess(),
                        new BrokerVersionProcess(translationXmlPath),
                    });

                    broker.RunWorkerAsync();
                    broker.Wait();

                    if (File.Exists(translationXmlPath))
                    {
                        _translationInfo = XmlStringSerializer.FromXmlString<TranslationInfo>(File.ReadAllText(translationXmlPath));
                    }
                }
            }

            return _translationInfo;
        }

        /// <summary>
        /// Files are named from the ATF path. For example, "a.atf" gives "a.atf.ti", snapshot
        /// "a.sss" and settings "a.atf.settings". Host-side versions are written as zero, and a
        /// missing snapshot or settings file leaves that field null.
        /// </summary>
        public static void CreateTranslationInfo(string atfFile, int inventorMajor, int atfMajor, int asmMajor)
        {
            string tiFile = atfFile + ".ti";
            string snapshotFile = Path.ChangeExtension(atfFile, ".sss");
            string modelingSettings = atfFile + ".settings";
            var translationInfo = new TranslationInfo
            {
                ClientVersion = inventorMajor,
                ClientAtfVersion = atfMajor,
                ClientAsmVersion = asmMajor,
                RevitVersion = 0,
                RevitAtfVersion = 0,
                RevitAsmVersion = 0,
                Snapshot = ToBase64String(snapshotFile),
                ModelingSettings = ToBase64String(modelingSettings),
            };

            XmlStringSerializer.WriteToFile(translationInfo, tiFile);
        }
        
        /// <summary>
        /// Returns null, not an empty string, when the file is missing.
        /// </summary>
        static string ToBase64String(string fileName)
        {
            string base64 = null;
            if (File.Exists(fileName))
            {
                var snapshot = File.ReadAllBytes(fileName);
                base64 = Convert.ToBase64String(snapshot);
            }

            return base64;
        }

        /// <summary>
        /// True only when the file opens as a zip and holds an entry named like the file itself,
        /// for example "m.rvt" containing "m.rvt". Any failure, including a file that is not a zip,
        /// gives false.
        /// </summary>
        public static bool IsRvtZip(string rvtFileName)
        {
            var rvtEntryName = Path.GetFileName(rvtFileName);
            var retVal = false;

            try
            {
                using (ZipArchive zipRvt = ZipFile.OpenRead(rvtFileName))
                {


                    foreach (ZipArchiveEntry entry in zipRvt.Entries)
                    {
                        if (entry.Name == rvtEntryName)
                        {
                            retVal = true;
                            break;
                        }
                    }
                }
            }
            catch
            {

            }
            return retVal;
        }

        /// <summary>
        /// For a zipped model the whole host is shut down, always blocking, and null is returned
        /// whatever blocking says.
        /// </summary>
        public static BrokerResult CloseRevitFile(string fileName, bool blocking)
        {
            if (IsRvtZip(fileName))
            {
                Shutdown(true);
                return null;
            }
            else
            {
                var listBroker = new List<BrokerProcess>
                    {
                        new BrokerInitProcess(),
                        new BrokerCloseProcess(fileName),
                    };

                var broker = new BackgroundBroker(listBroker);
                broker.RunWorkerAsync();

                if (!blocking)
                    return null;

                return broker.Wait();
            }
        }

        /// <summary>
        /// There is nothing to stop before initialization.
        /// </summary>
        public static void Shutdown(bool blocking)
        {
            if (!BrokerInitializationInfo.IsInitialized)
                return;

            var broker = new BackgroundBroker(new List<BrokerProcess>
                {
                    new BrokerShutDownProcess(),
                });

            broker.RunWorkerAsync();

            if (blocking)
                broker.Wait();
        }
    }
}
