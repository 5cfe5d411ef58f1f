/*
 * Shows start, running and remaining-time labels over a progress bar for a job run on the UI
 * thread. Start records the step count and start time. Each Increment then advances one step,
 * shows the elapsed time and extrapolates the time left from the average per step. End hides
 * everything and restores the placeholder texts.
 */
using System;
using System.Linq;
using System.Windows.Forms;
using System.Threading;

using pfStructures;
using Common;

namespace psCommon
{
	public partial class progressBar : UserControl
	{
    /// <summary>
    /// These fields are static, so every instance shares one start time and step count, and calling
    /// Start on any instance restarts them for all.
    /// </summary>
    private static DateTime now;
    private static Int32 max;
    static char[] charsToTrim = { '0', ':' };

    public progressBar()
    {
      InitializeComponent();
    }

    public void Increment()
    {           
      DateTime t1 = System.DateTime.Now;

      TimeSpan runTime = DateTime.Now.TimeOfDay - now.TimeOfDay;

      // Leading and trailing zeros and colons are stripped. For example, 00:00:03.1234567 becomes
      // 3.1234567, which is cut below to 3.1, and 00:00:00.5 becomes .5, which is then shown as
      // 0.5.
      string sRunTime = runTime.ToString().TrimEnd(charsToTrim).TrimStart(charsToTrim);

      if (runTime > (new TimeSpan(0, 0, 1)) && sRunTime.Contains('.'))
        sRunTime = sRunTime.Substring(0, sRunTime.IndexOf('.') + 2);

      if (sRunTime.Length == 0)
        sRunTime = "0.0";
      
      if (sRunTime.Substring(0, 1) == ".")
        sRunTime = "0" + sRunTime;

      txtBxRunningTime.Text = String.Format("{0} of {1} Running time: {2}", prgrssBr.Value.ToString(), max.ToString(), sRunTime);
      if (prgrssBr.Value < prgrssBr.Maximum) prgrssBr.Value++;

      // For example, with 9 s elapsed, Value 3 after incrementing and max 10, each step takes 3 s,
      // and 7 steps left give 21 s.
      TimeSpan ETATimePerPart = new TimeSpan(runTime.Ticks / prgrssBr.Value);
      TimeSpan remainingTime = new TimeSpan((max - prgrssBr.Value) * ETATimePerPart.Ticks);
   
      String sRemaining = remainingTime.ToString().TrimEnd(charsToTrim).TrimStart(charsToTrim);

      if (sRemaining.Contains('.'))
       sRemaining = sRemaining.Substring(0, sRemaining.IndexOf('.') + 2);
        
      if (sRemaining.Length == 0) 
        sRemaining = "0.0";
      
      if (sRemaining.Substring(0, 1) == ".")
        sRemaining = "0" + sRemaining;
      
      txtBxEndTime.Text = String.Format("Time remaining: {0}", sRemaining);
      // The sleep and DoEvents let the labels and bar repaint while the caller keeps the UI thread
      // busy.
      System.Threading.Thread.Sleep(5);
      Application.DoEvents();

      return;  
    }

    public void Start(Int32 _max)
    {
      txtBxStartTime.Visible =
      txtBxRunningTime.Visible = 
      txtBxEndTime.Visible = 
      prgrssBr.Visible = true;
        
      max = _max;
      now = System.DateTime.Now;
        
      // Fractional seconds are dropped, so 14:05:32.1234567 shows as 14:05:32.
      String sStartTime = now.TimeOfDay.ToString().TrimEnd(charsToTrim);
        
      if (sStartTime.Contains('.'))
        sStartTime = sStartTime.Substring(0, sStartTime.IndexOf('.'));
        
      txtBxStartTime.Text = String.Format("Start time: {0}", sStartTime);
      
      prgrssBr.Maximum = max;
      prgrssBr.Value = 0;  

      System.Threading.Thread.Sleep(5);
      Application.DoEvents();

      return;
    }

    public void End()
    {
      prgrssBr.Hide();
      
      txtBxStartTime.Text = "Start Time";
      txtBxStartTime.Hide();
      
      txtBxRunningTime.Text = "Running Time";
      txtBxRunningTime.Hide();
      
      txtBxEndTime.Text = "End Time";
      txtBxEndTime.Hide();

      System.Threading.Thread.Sleep(5);
      Application.DoEvents();
      
      return;
    }
	}
}
