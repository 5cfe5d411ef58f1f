/*
 * Shows the wait cursor for the span of a using block. The constructor saves Cursor.Current and
 * sets the wait cursor, and Dispose puts the saved cursor back.
 */
using System;
using System.Windows.Forms;

namespace Autodesk.iLogic.Common.Utility
{
    /// <summary>
    /// A class that can be used to open a new WaitCursor Using block.
    /// </summary>
	public sealed class WaitCursor : IDisposable
	{
        private bool usingStatusMessage;
        private readonly Cursor savedCursor;

		public WaitCursor()
            : this(null)
		{
		}

        public WaitCursor(string statusMessage)
        {
            // Saved before the change, so nested WaitCursor blocks each restore the cursor that
            // was active when they began.
            savedCursor = Cursor.Current;

            Cursor.Current = Cursors.WaitCursor;

            if (statusMessage != null)
            {
                usingStatusMessage = true;                
            }
        }

		public void Dispose()
		{
			this.Dispose( true );
			GC.SuppressFinalize( this );
		}

		private void Dispose( bool disposing )
		{
			if( disposing )
			{
                Cursor.Current = savedCursor;
			}
		}
    }
}
