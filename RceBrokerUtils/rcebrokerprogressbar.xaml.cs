/*
 * Window that shows a job's title and label. Both the Cancel button and closing the window call
 * back into RceBroker to abort the running job and set IsCancelled.
 */
using System;
using System.ComponentModel;
using System.Windows;

namespace RceBrokerUtils
{
    /// <summary>
    /// Interaction logic for RceBrokerProgressBar.xaml
    /// </summary>
    public partial class RceBrokerProgressBar : Window
    {
        string m_workLabel = String.Empty;
        string m_dialogTitle = String.Empty;
        readonly string _revitFileName;

        public RceBrokerProgressBar(string revitFileName)
        {
            _revitFileName = revitFileName;
            this.InitializeComponent();
            this.Closing += new CancelEventHandler(Window_Closing);
            this.DataContext = this;
            WorkLabel = _revitFileName;
        }

        /// <summary>
        /// The abort blocks until the worker stops. The window is then hidden, not closed, so the
        /// same instance can be shown again.
        /// </summary>
        private void CancelButton_Click(object sender, RoutedEventArgs e)
        {
            RceBroker.AbortActiveJob();
            RceBroker.IsCancelled = true;
            RceBroker.ProgressBarVisible = false;
            Hide();
        }

        void Window_Closing(object sender, CancelEventArgs e)
        {
            // A true flag marks a close made because the job finished. Any other close counts as a
            // user cancel. The close itself is never prevented.
            if (!RceBroker.CloseProgressBarForBrokerTaskComplete)
            {
                RceBroker.AbortActiveJob();
                RceBroker.IsCancelled = true;
            }
        }

        public string WorkLabel
        {
            get { return m_workLabel; }
            set
            {
                m_workLabel = value;
                // Writes straight to the WorkInfo control, so the setter must run on the window's
                // thread.
                WorkInfo.Text = m_workLabel;
            }
        }

        public string DialogTitle
        {
            get { return m_dialogTitle; }
            set
            {
                m_dialogTitle = value;
                Title = value;
            }
        }

    }
}
