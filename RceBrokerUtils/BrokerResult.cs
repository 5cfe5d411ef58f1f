/*
 * Carries the outcome of a broker run as cancelled, failed or succeeded, with Result set only on
 * success and Error only on failure. An error whose message exactly names one of the listed
 * communication exceptions is replaced by an ApplicationException. Its text puts a resource header
 * and three bullet lines before the original message.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Text;

namespace RceBrokerUtils
{
    public class BrokerResult
    {
        /// <summary>
        /// For an Exception, the whole Message must equal an entry, ignoring case. The string
        /// overload of PatchError instead looks for each entry as a case-sensitive substring.
        /// </summary>
        static readonly HashSet<string> CommMessages = new HashSet<string>(StringComparer.OrdinalIgnoreCase)
        {
            "ActionNotSupportedException",
            "AddressAccessDeniedException",
            "AddressAlreadyInUseException",
            "RedirectionException",
            "RetryException",
            "ChannelTerminatedException",
            "CommunicationObjectAbortedException",
            "CommunicationObjectFaultedException",
            "MessageFilterException",
            "EndpointNotFoundException",
            "FaultException",
            "Persistence.PersistenceException",
            "PoisonMessageException",
            "ProtocolException",
            "MessageSecurityException",
            "SecurityAccessDeniedException",
            "SecurityNegotiationException",
            "ServerTooBusyException",
            "ServiceActivationException"
        };

        public bool Cancelled { get; set; }
        public Exception Error { get; }
        /// <summary>
        /// Error was already patched in the constructor; patching again only re-checks the message
        /// against the set.
        /// </summary>
        public Exception PatchedError => PatchError(Error);
        public bool HasError => Error != null;

        public object Result { get; }

        /// <summary>
        /// When cancelled, both the error and the result are dropped and stay null. Otherwise an
        /// error wins over a result, so passing both keeps only the patched error.
        /// </summary>
        public BrokerResult(bool isCancelled, Exception error, object result)
        {
            this.Cancelled = isCancelled;
            if (!this.Cancelled)
            {
                this.Error = error;
                if (this.Error == null)
                    this.Result = result;
                else
                    this.Error = PatchError(Error);
            }
        }

        public BrokerResult(RunWorkerCompletedEventArgs arg)
        {
            Cancelled = arg.Cancelled;
            if (!Cancelled)
            {
                Error = arg.Error;
                if (Error == null)
                    Result = arg.Result;
                else
                    Error = PatchError(Error);
            }
        }

        static Exception PatchError(Exception error)
        {
            if (error != null)
            {
                if (CommMessages.Contains(error.Message))
                    error = new ApplicationException(NiceStringForCOFE(error.Message));
            }
            return error;
        }

        /// <summary>
        /// Any entry found anywhere in the text, for example "...EndpointNotFoundException at ...",
        /// turns the whole string into the bulleted form. A null string throws from Contains.
        /// </summary>
        public static string PatchError(string error)
        {
            foreach (var msg in CommMessages)
            {
                if (error.Contains(msg))
                    return NiceStringForCOFE(error);
            }
            return error;
        }

        /// <summary>
        /// The original text is appended unchanged after the bullets, so the raw exception name
        /// remains visible.
        /// </summary>
        static string NiceStringForCOFE(string error)
        {
            var sb = new StringBuilder();
            sb.Append(Properties.Resources.COFE_HEADER);
            sb.Append("\n\r• " + Properties.Resources.COFE_LINE1);
            sb.Append("\n\r• " + Properties.Resources.COFE_LINE2);
            sb.Append("\n\r• " + Properties.Resources.COFE_LINE3);
            sb.Append("\n\r");
            sb.Append(error);
            return sb.ToString();
        }

        public static BrokerResult FromCancelled => new BrokerResult(true, null, null);

        public static BrokerResult FromException(Exception e)
        {
            return new BrokerResult(false, e, null);
        }

        public static BrokerResult FromResult(object o)
        {
            return new BrokerResult(false, null, o);
        }

        public static BrokerResult Empty => new BrokerResult(false, null, null);
    }
}
