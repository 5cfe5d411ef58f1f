using System;
using System.ComponentModel;
using System.Collections.Generic;
using System.Threading;
using System.Text;
using System.Diagnostics;

namespace RceBrokerUtils
{
    /// <summary>
    /// Runs a sequence of converter processes one after another on a BackgroundWorker, turns their
    /// output into progress and warnings, and collects their errors into one result.
    /// </summary>
    public sealed class BackgroundBroker : IDisposable
    {
        private readonly object _lock = new object();
        private readonly BackgroundWorker _backgroundWorker;
        private readonly IEnumerable<BrokerProcess> _brokerTasks;

        private static BackgroundBroker _instance;
        private string _progress;
        private BrokerResult _result;

        public List<string> RevitWarnings { get; } = new List<string>();
        private bool _insideWarning = false;
        private readonly ErrorCollection _brokerErrors = new ErrorCollection();

        public BackgroundBroker(IEnumerable<BrokerProcess> brokers)
        {
            _brokerTasks = brokers ?? throw new ArgumentNullException(nameof(brokers));
            // Assigned before the worker exists, so a second constructor call throws while an
            // instance is registered; only Shutdown clears it, and Dispose does not.
            Instance = this;
            _backgroundWorker = new BackgroundWorker()
            {
                WorkerReportsProgress = true,
                WorkerSupportsCancellation = true
            };
            _backgroundWorker.DoWork += OnDoWork;
            _backgroundWorker.ProgressChanged += OnProgressChanged;
            _backgroundWorker.RunWorkerCompleted += OnRunWorkerCompleted;
        }

        private void OnRunWorkerCompleted(object sender, RunWorkerCompletedEventArgs e)
        {
        }

        public static BackgroundBroker Instance
        {
            get => _instance;
            private set
            {
                if (_instance != null)
                    throw new RceBrokerException("Broker is already running. Cannot start new instance now.");
                _instance = value;
            }
        }

        public void RunWorkerAsync()
        {
            lock (_lock)
            {
                _backgroundWorker.RunWorkerAsync();
            }
        }
        public void CancelAsync()
        {
            lock (_lock)
            {
                _backgroundWorker.CancelAsync();
            }
        }
        /// <summary>
        /// Polls every 200 ms until OnDoWork sets Result, with no timeout, then unregisters the
        /// instance. It blocks forever if the worker was never started.
        /// </summary>
        public BrokerResult Wait()
        {
            while (Result == null)
            {
                Thread.Sleep(200);
            }
            var result = Result;
            Shutdown();
            return result;
        }
        public string Progress
        {
            get
            {
                lock (_lock)
                {
                    return _progress;
                }
            }
            private set
            {
                lock (_lock)
                {
                    _progress = value;
                }
            }
        }
        private void OnProgressChanged(object sender, ProgressChangedEventArgs e)
        {
            // UserState is always a string here, because the output handler reports either the
            // text before the percentage or the whole line.
            Progress = e.UserState.ToString();
#if WPF
            if (RceBroker.ProgressBarExists && System.Windows.Application.Current?.Dispatcher != null)
            {
                // The label update is marshalled to the UI thread; it reads Progress at that
                // moment, which may already hold a newer value.
                System.Windows.Application.Current.Dispatcher.BeginInvoke(new Action(() =>
                {
                    if (RceBroker.RCEProgressBar != null)
                    {
                        RceBroker.RCEProgressBar.WorkLabel = Progress;
                    }
                }));
            }
#endif
        }
        public BrokerResult Result
        {
            get
            {
                lock (_lock)
                {
                    return _result;
                }
            }
            private set
            {
                lock (_lock)
                {
                    _result = value;
                }
            }
        }

        /// <summary>
        /// Each line may be base64 encoded. Text between &lt;Warning&gt; and &lt;/Warning&gt; can
        /// span several lines and is gathered into one RevitWarnings entry. Other lines ending in
        /// "text: NN%" report NN as progress, and everything else reports -1.
        /// </summary>
        private void OnBrokerOutputDataReceived(object sender, DataReceivedEventArgs e)
        {
            var output = e.Data;
            if (!string.IsNullOrEmpty(output))
            {
                output = TryDecode(output);
                // A continuation line is appended to the warning it belongs to, and the tag
                // stripped, until the closing tag appears.
                if (_insideWarning)
                {
                    _insideWarning = !HasEndWarning(ref output);
                    PatchLastWarning(output);
                    return;
                }

                _insideWarning = HasWarning(ref output);
                if (_insideWarning)
                {
                    _insideWarning = !HasEndWarning(ref output);
                    AddWarning(output);
                    return;
                }

                // Only the segment after the last colon is checked, so "Loading: step 2: 45%"
                // gives progress 45 with the message "Loading: step 2".
                var parts = output.Split(':');
                if (parts.Length > 0)
                {
                    string lastPart = parts[parts.Length - 1].Trim();
                    var percentIndex = lastPart.IndexOf('%');
                    if (percentIndex >= 0)
                    {
                        lastPart = lastPart.Substring(0, percentIndex);
                        if (int.TryParse(lastPart, out var progress))
                        {
                            var message = string.Join(":", parts, 0, (parts.Length - 1));
                            _backgroundWorker.ReportProgress(progress, message);
                            return;
                        }
                    }
                }
                // -1 marks a line without a parsable percentage; it still updates the progress
                // text.
                _backgroundWorker.ReportProgress(-1, output);
            }
        }

        private void AddWarning(string output)
        {
            RevitWarnings.Add(output);
        }

        private void PatchLastWarning(string output)
        {
            if(RevitWarnings.Count==0)
            {
                AddWarning(output);
                return;
            }
            RevitWarnings[RevitWarnings.Count-1] += output;
        }

        /// <summary>
        /// Cuts the text at the last closing tag, so anything after it on the same line is dropped.
        /// </summary>
        private static bool HasEndWarning(ref string output)
        {
            var index = output.LastIndexOf("</Warning>", StringComparison.Ordinal);
            if (index < 0)
            {
                return false;
            }
            output = output.Substring(0, index);
            return true;
        }

        private static bool HasWarning(ref string output)
        {
            var index = output.IndexOf("<Warning>", StringComparison.Ordinal);
            if (index < 0)
            {
                return false;
            }

            output = output.Substring(index+"<Warning>".Length);
            return true;
        }

        /// <summary>
        /// Lines that are not valid base64 pass through unchanged. Plain text that happens to be
        /// valid base64 will be decoded anyway.
        /// </summary>
        private static string TryDecode(string output)
        {
            try
            {
                var bytes = Convert.FromBase64String(output);
                return Encoding.UTF8.GetString(bytes);
            }
            catch
            {
                return output;
            }
        }
        private void OnBrokerErrorDataReceived(object sender, DataReceivedEventArgs e)
        {
            var output = e.Data;
            if (!string.IsNullOrEmpty(output))
            {
                output = TryDecode(output);
                Trace.WriteLine($"BROKER: {output}");
                _brokerErrors.Enqueue(output);
            }
        }

        private string ExtractAndClearErrors()
        {
            return _brokerErrors.Clear();
        }

        /// <summary>
        /// Tasks run in order, and the first one that leaves errors stops the chain with an
        /// exception result. Otherwise Result holds only the last task's result.
        /// </summary>
        private void OnDoWork(object sender, DoWorkEventArgs e)
        {
            Result = null;
            BrokerResult brokerResult = null;
            foreach (var task in _brokerTasks)
            {
                // Errors left over from an earlier task must not be charged to this one.
                ExtractAndClearErrors();
                using (task)
                {
                    if (task.ConsumeBrokerOutput)
                    {
                        task.OutputDataReceived += OnBrokerOutputDataReceived;
                    }

                    if (task.ConsumeBrokerErrors)
                    {
                        task.ErrorDataReceived += OnBrokerErrorDataReceived;
                    }

                    task.OnStarting();
                    try
                    {
                        task.Start();
                        task.BeginOutputReadLine();
                        task.BeginErrorReadLine();

                        while (true)
                        {
                            // Polls for cancellation every 100 ms; on cancel the process is killed
                            // and the event handlers are not detached.
                            if (_backgroundWorker.CancellationPending)
                            {
                                Result = BrokerResult.FromCancelled;
                                e.Cancel = true;
                                task.SelfDestroy();
                                return;
                            }
                            else if (task.HasExited)
                            {
                                // the output is read asynchronously: the wait without a timeout
                                // returns once all of it has been handed to the handlers
                                task.WaitForExit();
                                break;
                            }
                            task.WaitForExit(100);
                        }
                    }
                    catch (Exception ex)
                    {
                        // A start or wait failure becomes an ordinary queued error, so OnExit
                        // still runs and the error check after the task ends the chain.
                        _brokerErrors.Enqueue($"Background worker: '{ex.Message}'");
                        // Error will be reported after the task has exited
                    }

                    // OnExit sees the queued errors before they are cleared, and some subclasses
                    // report them as telemetry.
                    brokerResult = task.OnExit(_brokerErrors);
                    
                    if (task.ConsumeBrokerOutput)
                    {
                        task.OutputDataReceived -= OnBrokerOutputDataReceived;
                    }

                    if (task.ConsumeBrokerErrors)
                    {
                        task.ErrorDataReceived -= OnBrokerErrorDataReceived;
                    }
                    task.Close();
                }

                if (_brokerErrors.Count > 0)
                {
                    var exception = new RceBrokerException(ExtractAndClearErrors());
                    Result = BrokerResult.FromException(exception);
                    return;
                }
            }
            Result = brokerResult;
        }

        /// <summary>
        /// Frees the singleton slot so a new broker can be constructed.
        /// </summary>
        public void Shutdown()
        {
            _backgroundWorker?.Dispose();
            _instance = null;
        }

        public void Dispose()
        {
            _backgroundWorker?.Dispose();
        }
    }
}
