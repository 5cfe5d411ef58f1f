/*
 * Times a task with two static fields shared by every caller: startTimer records the start, and
 * stopTimer records the end and prints the difference in seconds on the active document's command
 * line.
 */
using System;
using AcAp = Autodesk.AutoCAD.ApplicationServices.Application;
using Autodesk.AutoCAD.DatabaseServices;
using Autodesk.AutoCAD.EditorInput;

namespace aCommon
{
    /// <summary>
    /// Timer
    /// </summary>
    public class Timer
    {
        public static DateTime startTime;
        public static DateTime stopTime;

        public static void startTimer()
        {
            startTime = DateTime.Now;
        }

        public static void stopTimer()
        {
            // This needs an active document, and startTimer must have run first.
            Editor ed = AcAp.DocumentManager.MdiActiveDocument.Editor;
            stopTime = DateTime.Now;
            ed.WriteMessage(string.Format("seconds:{0}", (stopTime - startTime).TotalSeconds));
        }
    }
}
