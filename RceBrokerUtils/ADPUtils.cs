/*
 * Builds telemetry records for converter initialization, document open, import and result counts,
 * and hands each one to the host-supplied ADPWrite callback. Each public Report method does
 * nothing while ADPWrite is null. Otherwise it fills an ArgumentsDictionary keyed by ADParguments
 * member names, and CreateWaypoint adds the subtype entry and invokes the callback with the fixed
 * waypoint constant. Times and day counts are formatted with N3, empty messages become "Success",
 * and locale ids become culture names through CultureName.
 */
using System;
using System.Collections.Generic;
using System.Globalization;

namespace RceBrokerUtils
{
    public static class ADPUtils
    {
        private const string ADPWaypoint = "WIRIImportRevit";
        /// <summary>
        /// Receives the waypoint name, the subtype name and the argument dictionary; leaving it
        /// null turns every Report method into a no-op.
        /// </summary>
        public static Action<string, string, Dictionary<string, string>> ADPWrite { get; set; }
        /// <summary>
        /// CreateWaypoint invokes ADPWrite without a null check of its own, so it relies on each
        /// caller having passed this check first.
        /// </summary>
        static bool AllowADPWrite => ADPWrite != null;

        public static int InventorLocale { get; set; }

        /// <summary>
        /// Recomputed on every read, so a later change to InventorLocale shows up in the next
        /// report.
        /// </summary>
        static string InventorLocaleString => CultureName(InventorLocale);

        /// <summary>
        /// Member names are sent as text through ToString, so renaming a member changes the emitted
        /// subtype value.
        /// </summary>
        private enum ADPSubtype
        {
            SIRIRceInitialization,
            SIRIRceOpenDocument,
            SIRIImportType,
            SIRIResultCount
        };
        /// <summary>
        /// Member names become the dictionary keys seen by the callback, so renaming a member
        /// changes the telemetry key.
        /// </summary>
        private enum ADParguments
        {
            IRceSubtype,
            IRceInitializationTime,
            IRceInitializationResult,
            IRceOpenDocumentTime,
            IRceOpenDocumentFileSize,
            IRceOpenDocumentMajorVersion,
            IRceOpenDocumentLanguage,
            IRceOpenDocumentIvLanguage,
            IRceOpenDocumentViews,
            IRceOpenDocumentElements,
            IRceOpenDocumentIsZip,
            IRceOpenDocumentFiles,
            IRceOpenDocumentIsDrivePath,
            IRceOpenDocumentResult,
            IRceEverythingView,
            IRceImportType,
            IRceImportLanguage,
            IRceImportIvLanguage,
            IRceImportResult,
            IRceCountsImportType,
            IRceCountsBodies,
            IRceCountsOccurrences,
            IRceCountsInitialOccurrences,
            IRceCountsDeletedOccurrences,
            IRceConsumptionSeconds,
            IRceUpdateDaysSinceModification,
            IRceUpdateDaysSinceDriveModification,
        }
        /// <summary>
        /// The enum indexer stores each value under the member's name; CreateWaypoint still uses
        /// the inherited string indexer.
        /// </summary>
        class ArgumentsDictionary : Dictionary<string, string>
        {
            public string this[ADParguments arg]
            {
                get => this[arg.ToString()];
                set => this[arg.ToString()] = value;
            }
        }

        /// <summary>
        /// Matched by integer value from the adpImportType parameters, so member order matters: 0
        /// is IRIImportTypeUnknown and 5 is IRIUpdateReferenceAssembly.
        /// </summary>
        private enum AIRIImportType
        {
            IRIImportTypeUnknown,
            IRIImportMultiBody,
            IRIImportSingleComposite,
            IRIImportConvertAssembly,
            IRIImportReferenceAssembly,
            IRIUpdateReferenceAssembly
        }

        /// <summary>
        /// Null, empty and whitespace-only messages all count as success; any other text passes
        /// through unchanged.
        /// </summary>
        private static string ToADPMessage(string errorMessage)
        {
            if (string.IsNullOrWhiteSpace(errorMessage))
            {
                return "Success";
            }
            return errorMessage;
        }

        private static AIRIImportType ToImportType(int adpImportType)
        {
            var importType = AIRIImportType.IRIImportTypeUnknown;
            // IsDefined checks the numeric value, so 3 gives IRIImportConvertAssembly while 7 or
            // -1 fall back to IRIImportTypeUnknown.
            if (Enum.IsDefined(typeof(AIRIImportType), adpImportType))
            {
                importType = (AIRIImportType)adpImportType;
            }
            return importType;
        }

        public static void ReportRceInit(TimeSpan timeSpan, string message)
        {
            if (AllowADPWrite)
            {
                var Dict = new ArgumentsDictionary();
                // N3 gives three decimals with current-culture group separators, so 1234.5678
                // seconds becomes "1,234.568" under en-US.
                Dict[ADParguments.IRceInitializationTime] = $"{timeSpan.TotalSeconds:N3}";
                Dict[ADParguments.IRceInitializationResult] = ToADPMessage(message);

                CreateWaypoint(ADPSubtype.SIRIRceInitialization, Dict);
            }
        }

        public static void ReportOpen(TimeSpan timeSpan, RevitDocumentStatistics info, string message)
        {
            if (AllowADPWrite)
            {
                var Dict = new ArgumentsDictionary();
                Dict[ADParguments.IRceOpenDocumentTime] = $"{timeSpan.TotalSeconds:N3}";
                Dict[ADParguments.IRceOpenDocumentResult] = ToADPMessage(message);
                // With info null, only the time and result are sent, so a failed open carries no
                // file statistics.
                if (info != null)
                {
                    Dict[ADParguments.IRceOpenDocumentFileSize] = $"{info.FileSize}";
                    Dict[ADParguments.IRceOpenDocumentMajorVersion] = $"{info.MajorVersion}";
                    Dict[ADParguments.IRceOpenDocumentLanguage] = CultureName(info.Language) ?? "";
                    Dict[ADParguments.IRceOpenDocumentIvLanguage] = InventorLocaleString ?? "";
                    Dict[ADParguments.IRceOpenDocumentViews] = $"{info.ViewsCount}";
                    Dict[ADParguments.IRceOpenDocumentElements] = $"{info.ElementsCount}";
                    Dict[ADParguments.IRceOpenDocumentIsZip] = $"{info.IsRvtZip}";
                    Dict[ADParguments.IRceOpenDocumentFiles] = $"{info.FilesCount}";
                }
                CreateWaypoint(ADPSubtype.SIRIRceOpenDocument, Dict);
            }
        }

        static string CultureName(int locale)
        {
            try
            {
                // A locale id that CultureInfo rejects falls back to the number itself as text.
                return new CultureInfo(locale).Name;
            }
            catch
            {
                return locale.ToString();
            }
        }

        public static void ReportImport(string viewName,int adpImportType, bool isDrivePath, string message)
        {
            if (AllowADPWrite)
            {
                // Ordinal comparison means only an exact, case-sensitive match with the generated
                // view name counts as the everything view.
                bool everythingView = string.Equals(viewName, BrokerCreateEverythingView.NewViewName, StringComparison.Ordinal);
                var importType = ToImportType(adpImportType);
                var Dict = new ArgumentsDictionary();
                Dict[ADParguments.IRceEverythingView] = $"{everythingView}";
                Dict[ADParguments.IRceImportType] = $"{importType}";
                // The document language comes from the broker's configured locale, not from a
                // parameter.
                Dict[ADParguments.IRceImportLanguage] = CultureName(BrokerInitializationInfo.Locale) ?? "";
                Dict[ADParguments.IRceImportIvLanguage] = InventorLocaleString ?? "";
                Dict[ADParguments.IRceOpenDocumentIsDrivePath] = $"{isDrivePath}";
                Dict[ADParguments.IRceImportResult] = ToADPMessage(message);

                CreateWaypoint(ADPSubtype.SIRIImportType, Dict);
            }
        }

        public static void ReportCounts(int adpImportType, int initialCount, int deletedCount, int finalCount, double consumptionSeconds, double updateDays, double driveUpdateDays, string message)
        {
            if (AllowADPWrite)
            {
                var importType = ToImportType(adpImportType);
                var Dict = new ArgumentsDictionary();
                Dict[ADParguments.IRceCountsImportType] = $"{importType}";
                Dict[ADParguments.IRceConsumptionSeconds] = $"{consumptionSeconds:N3}";
                Dict[ADParguments.IRceImportResult] = ToADPMessage(message);

                // Which count fields are filled depends on the import type. For example, type 5
                // records initial, deleted and final occurrences, and type 1 records finalCount as
                // bodies. An unknown type sends only the type, consumption time and result.
                switch (importType)
                {
                    case AIRIImportType.IRIImportConvertAssembly:
                    case AIRIImportType.IRIImportReferenceAssembly:
                        Dict[ADParguments.IRceCountsOccurrences] = $"{finalCount}";
                        break;
                    case AIRIImportType.IRIUpdateReferenceAssembly:
                        Dict[ADParguments.IRceCountsInitialOccurrences] = $"{initialCount}";
                        Dict[ADParguments.IRceCountsDeletedOccurrences] = $"{deletedCount}";
                        Dict[ADParguments.IRceUpdateDaysSinceModification] = $"{updateDays:N3}";
                        Dict[ADParguments.IRceCountsOccurrences] = $"{finalCount}";
                        // Zero or negative drive days are left out of the record rather than sent.
                        if (driveUpdateDays > 0)
                        {
                            Dict[ADParguments.IRceUpdateDaysSinceDriveModification] = $"{driveUpdateDays:N3}";
                        }
                        break;
                    case AIRIImportType.IRIImportMultiBody:
                    case AIRIImportType.IRIImportSingleComposite:
                        Dict[ADParguments.IRceCountsBodies] = $"{finalCount}";
                        break;
                    case AIRIImportType.IRIImportTypeUnknown:
                    default:
                        break;
                }
                CreateWaypoint(ADPSubtype.SIRIResultCount, Dict);
            }
        }

        private static void CreateWaypoint(ADPSubtype subtype, Dictionary<string,string>dict)
        {
            string subTypeString = subtype.ToString();
            // Overwrites any subtype key already in the dictionary; the same string is also passed
            // as the callback's second argument.
            dict[ADParguments.IRceSubtype.ToString()] = subTypeString;
            ADPWrite.Invoke(ADPWaypoint, subTypeString, dict);
        }

    }

}
