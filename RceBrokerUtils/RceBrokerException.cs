/*
 * Defines an exception type for broker failures, with constructors for a message and an optional
 * inner exception.
 */
using System;

namespace RceBrokerUtils
{
	[Serializable]
    public class RceBrokerException : Exception
    {
        public RceBrokerException(string message) : base(message)
        {

        }
        public RceBrokerException(string message, Exception inner) : base(message, inner)
        {

        }
    }
}
