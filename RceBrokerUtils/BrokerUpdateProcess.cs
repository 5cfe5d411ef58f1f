/*
 * Builds an INCREMENTALTRANSLATE command from the model, ATF and snapshot paths, adding
 * "/ViewId=n" only for a view id of 0 or more.
 */
using System.Collections.Generic;
using System.IO;

namespace RceBrokerUtils
{
    public class BrokerUpdateProcess : BrokerWithProgressBarProcess
    {
        public BrokerUpdateProcess(string fileName, string atfFile, string snapshotFile, long viewId) : base(null)
        {
            CommandLine = viewId >= 0 ? new string[] { "INCREMENTALTRANSLATE", fileName, atfFile, snapshotFile, string.Format("/ViewId={0}", viewId) }
                                      : new string[] { "INCREMENTALTRANSLATE", fileName, atfFile, snapshotFile };

            if (IsBroker2024OrHigher)
            {          
                // Early 2024 settings file should exist besides the snapshot
                var settings = Path.ChangeExtension(snapshotFile, ".settings");
                // For 2024-or-later brokers, a snapshot such as model.snap is paired with
                // model.settings. The switch is appended after all other arguments, and only when
                // that file exists; otherwise the command stays as first built.
                if (File.Exists(settings))
                {
                    List<string> args = new List<string>(CommandLine);
                    args.Add("/ModelSettings=" + settings);
                    CommandLine = args.ToArray();
                }
            }
        }
    }
}
