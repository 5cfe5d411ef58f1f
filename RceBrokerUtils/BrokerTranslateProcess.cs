/*
 * Builds a TRANSLATE command. A view id of 0 or more adds "/ViewId=n" and "/snapshot", while for
 * example -1 sends only the verb, the file and the ATF path.
 */
namespace RceBrokerUtils
{
    public class BrokerTranslateProcess : BrokerWithProgressBarProcess
    {
        public BrokerTranslateProcess(string fileName, string atfFile, long viewId) : base(null)
        {
            CommandLine = viewId >= 0 ? new string[] { "TRANSLATE", fileName, atfFile, string.Format("/ViewId={0}", viewId), "/snapshot" }
                                      : new string[] { "TRANSLATE", fileName, atfFile };
        }
    }
}
