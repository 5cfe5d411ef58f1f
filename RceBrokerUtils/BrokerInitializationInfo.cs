/*
 * Holds process-wide converter settings: broker and host executable paths, the converter folder,
 * the process id and the locale. Init validates the files, the folder and the process id before
 * changing anything. It then releases earlier file locks, stores the values, resolves the locale,
 * and opens read-shared streams on both executables. These streams stay open until
 * UnlockExecutable or the next Init. Clear resets the values but leaves any locks in place.
 */
using System;
using System.Diagnostics;
using System.Globalization;
using System.IO;

namespace RceBrokerUtils
{
    internal static class BrokerInitializationInfo
    {
        public static string BrokerExe { get; private set; }
        public static string HostExe { get; private set; }
        public static string RcePath { get; private set; }
        public static int ProcessId { get; private set; }

        /// <summary>
        /// Default 1033; TestLocale returns this as its fallback without checking that its own
        /// folder exists.
        /// </summary>
        public static int InventorLocale { get; set; } = 1033;

        private static int _locale;
        /// <summary>
        /// Changing an already set locale shuts the broker down first. TestLocale throws when
        /// RcePath is unset, so the setter needs Init to have run for any value but 0; Clear
        /// assigns 0 after nulling RcePath, which resets the locale without TestLocale.
        /// </summary>
        public static int Locale
        {
            get => _locale;
            set
            {
                if (_locale != 0 && value != _locale)
                {
                    RceBroker.Shutdown(true);
                }
                _locale = value == 0 ? 0 : TestLocale(RcePath, value);
            }

        }
        /// <summary>
        /// Only Init stores a non-blank RcePath, because TestRceFolder rejects blank paths, and
        /// Clear makes this false again.
        /// </summary>
        public static bool IsInitialized => !string.IsNullOrWhiteSpace(RcePath);

        private static FileStream _brokerLock = null;
        private static FileStream _hostLock = null;

        /// <summary>
        /// The locale is checked only after the paths are stored, because TestLocale reads the
        /// folder from RcePath.
        /// </summary>
        public static bool Init(string rceBroker, string rceHost, string rcePath, int locale)
        {
            TestFile(rceBroker);
            TestFile(rceHost);
            TestRceFolder(rcePath);
            var pid = TestProcessId(Process.GetCurrentProcess().Id);

            // Unlock before applying the locale
            UnlockExecutable();

            BrokerExe = rceBroker;
            HostExe = rceHost;
            RcePath = rcePath;
            ProcessId = pid;
            
            // The resolved value goes through the Locale setter, which resolves it again and shuts
            // the broker down if a different locale was already set.
            Locale = TestLocale(RcePath, locale);

            LockExecutable();
            return true;
        }

        public static void Clear()
        {
            BrokerExe = null;
            HostExe = null;
            RcePath = null;
            ProcessId = 0;
            Locale = 0;
        }

        /// <summary>
        /// A positive id must match the current process, or it throws; zero or negative becomes 0.
        /// Init passes the current id, so it gets that id back.
        /// </summary>
        private static int TestProcessId(int processId)
        {
            if (processId > 0)
            {
                if (processId != Process.GetCurrentProcess().Id)
                {
                    throw new ArgumentOutOfRangeException(nameof(processId));
                }
            }
            else
            {
                processId = 0;
            }
            return processId;
        }

        /// <summary>
        /// For example, 1031 maps to culture name "de-DE", so this returns 1031 when a "de-DE"
        /// folder exists under rcePath, and InventorLocale otherwise. An id CultureInfo rejects
        /// throws here.
        /// </summary>
        private static int TestLocale(string rcePath, int locale)
        {
            TestRceFolder(rcePath);
            var culture = new CultureInfo(locale);
            var folder = culture.Name;
            if (!Directory.Exists(Path.Combine(rcePath, folder)))
            {
                return InventorLocale; // Locale not found. Fall back to the Inventor locale
            }
            return culture.LCID;
        }
        
        private static bool TestRceFolder(string rcePath)
        {
            if (string.IsNullOrWhiteSpace(rcePath))
            {
                throw new ArgumentNullException(nameof(rcePath));
            }
            if (!Directory.Exists(rcePath))
            {
                throw new DirectoryNotFoundException($"Cannot find RCE installation. Attempted '{rcePath}'.");
            }
            return true;
        }
        private static bool TestFile(string exeFile)
        {
            if (string.IsNullOrWhiteSpace(exeFile))
            {
                throw new ArgumentNullException(nameof(exeFile));
            }
            if (!File.Exists(exeFile))
            {
                throw new FileNotFoundException($"Cannot find  '{exeFile}'.");
            }
            return true;
        }
        
        /// <summary>
        /// FileShare.Read lets other processes read the files but not write or delete them while
        /// the streams stay open.
        /// </summary>
        private static void LockExecutable()
        {
            // Intention is to lock such that no other process can delete RCE broker/host while Revit is running
            if (IsInitialized)
            {
                _brokerLock = new FileStream(BrokerExe, FileMode.Open, FileAccess.Read, FileShare.Read);
                _hostLock = new FileStream(HostExe, FileMode.Open, FileAccess.Read, FileShare.Read);
            }
        }
        /// <summary>
        /// Each field is cleared before its old stream is disposed, and the null-conditional
        /// Dispose makes this a no-op when nothing is locked.
        /// </summary>
        public static void UnlockExecutable()
        {
            // Revert
            var broker = _brokerLock;
            try
            {
                _brokerLock = null;
            }
            finally
            {
                broker?.Dispose();
            }
            var host = _hostLock;
            try
            {
                _hostLock = null;
            }
            finally
            {
                host?.Dispose();
            }
        }
    }
}
