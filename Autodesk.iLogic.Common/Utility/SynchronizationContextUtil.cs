using System.Threading;
using System.Windows.Forms;

namespace Autodesk.iLogic.Common.Utility
{
    /// <summary>
    /// Holds a synchronization context that other code can use to post or send work back
    /// to the main UI thread. Initialize() is called by the main application on its UI thread;
    /// it keeps the current context when it is a specialized one and otherwise falls back
    /// to a WindowsFormsSynchronizationContext.
    /// </summary>
    public static class SynchronizationContextUtil
    {
        /// <summary>
        /// The context captured by Initialize, or null if Initialize has not been called.
        /// </summary>
        public static SynchronizationContext UsefulSynchronizationContext { get; private set; }

        /// <summary>
        /// Called by the main application on its UI thread to capture a usable synchronization context.
        /// </summary>
        public static void Initialize()
        {
            SynchronizationContext context = SynchronizationContext.Current;
            if (!SynchronizationContextIsUseful(context))
            {
                // This context binds to the calling thread, which is why Initialize must run on
                // the UI thread.
                context = new WindowsFormsSynchronizationContext();
            }
            UsefulSynchronizationContext = context;
        }

        public static bool SynchronizationContextIsUseful(SynchronizationContext context)
        {
            // The base SynchronizationContext posts work to the thread pool and cannot marshal to
            // the UI thread, so only a derived type counts.
            return ((context != null) && (context.GetType() != typeof(SynchronizationContext)));
        }
    }
}
