/*
 * Switches Inventor's SilentOperation flag for the span of a using block and restores the earlier
 * value on Dispose. The one-argument constructor turns silence on.
 */
using System;
using Inventor;

namespace Autodesk.iLogic.Common.InventorUtils
{
    [System.CLSCompliant(false)]
    public sealed class SetSilentOperation : IDisposable
    {
        public SetSilentOperation(Application app, bool silent)
        {
            this.m_app = app;
            // Read before writing, so Dispose can put back whatever was in place, including an
            // outer scope's setting.
            this.m_previousSetting = app.SilentOperation;

            app.SilentOperation = silent;
        }

        public SetSilentOperation(Application app)
            : this(app, true)
        {
        }

        public void Dispose()
        {
            this.m_app.SilentOperation = this.m_previousSetting;
            this.m_app = null;
        }

        private Application m_app;

        private readonly bool m_previousSetting;
    }
}
