/*
 * A thread-safe queue of error texts. Clear drains it into one string with a line break after each
 * message, or an empty string when nothing was queued. Peek joins a snapshot without removing
 * anything.
 */
using System.Collections.Concurrent;
using System.Text;

namespace RceBrokerUtils
{
    public class ErrorCollection : ConcurrentQueue<string>
    {
        public string Clear()
        {
            var sb = new StringBuilder();
            while (true)
            {
                if (TryDequeue(out var item))
                    sb.AppendLine(item);
                else
                    break;
            }
            return sb.ToString();
        }

        public string Peek(string separator)
        {
            return string.Join(separator, this);
        }
    }
}
