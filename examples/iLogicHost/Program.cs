/*
 * Builds a part and a drawing with one view of that part, saves both in a temp folder, and then
 * compiles and runs each rule file named on the command line against the drawing through
 * RulesHost. Compile errors are printed with the rule's own line numbers. After all rules have
 * run, every sheet and its views are listed in the state the rules left them. The exit code is 0
 * when every rule ran; otherwise it is the code of the last failure, 2 for a rule that did not
 * compile and 3 for a thrown exception.
 */
using System;
using System.IO;
using Inventor;

namespace iLogicHost
{
    /// <summary>
    /// Runs the rules named on the command line against a drawing of the Inventor stand-in (one A3 sheet
    /// with a view VIEW1 of a part), then lists the drawing as the rules left it.
    /// Usage: iLogicHost.exe RULE.vb [RULE.vb ...]
    /// </summary>
    static class Program
    {
        static int Main(string[] args)
        {
            if (args.Length == 0)
            {
                Console.WriteLine("Usage: iLogicHost.exe RULE.vb [RULE.vb ...]");
                return 1;
            }
            var server = new InventorServerStandIn(AppDomain.CurrentDomain.BaseDirectory, "en-US");
            string folder = Path.Combine(Path.GetTempPath(), "iLogicHost");
            Directory.CreateDirectory(folder);
            var part = (PartDocument)server.Documents.Add(DocumentTypeEnum.kPartDocumentObject);
            part.SaveAs(Path.Combine(folder, "Bracket.ipt"), false);
            var drawing = (DrawingDocument)server.Documents.Add(DocumentTypeEnum.kDrawingDocumentObject);
            drawing.ActiveSheet.DrawingViews.Add(new DrawingView("VIEW1", part, server.TransientGeometry.CreatePoint2d(10, 10), 20, 12, 1));
            // Bracket.idw becomes the drawing's FullFileName, which heads the listing at the end.
            drawing.SaveAs(Path.Combine(folder, "Bracket.idw"), false);

            var host = new RulesHost(drawing, server);
            // Each failing rule overwrites status and a later successful rule does not reset it,
            // so the last failure decides the exit code.
            int status = 0;
            foreach (string ruleFile in args)
            {
                string fullName = Path.GetFullPath(ruleFile);
                Console.WriteLine("== Rule " + Path.GetFileName(fullName));
                try
                {
                    if (!host.RunRule(Path.GetFileNameWithoutExtension(fullName), File.ReadAllText(fullName), Path.GetDirectoryName(fullName)))
                    {
                        foreach (string error in host.Errors)
                            Console.WriteLine("  " + error);
                        status = 2;
                    }
                    else
                        Console.WriteLine(host.RuleFinished ? "Rule finished." : "Rule did not finish.");
                }
                catch (Exception ex)
                {
                    // A missing or unreadable rule file also ends up here with code 3, and the
                    // loop goes on to the next rule.
                    Console.WriteLine("Rule failed: " + (ex.InnerException ?? ex).Message);
                    status = 3;
                }
            }

            Console.WriteLine("== " + drawing.FullFileName);
            foreach (Sheet sheet in drawing.Sheets)
            {
                Console.WriteLine(string.Format("{0}: {1}, {2} x {3} cm", sheet.Name, sheet.Size, sheet.Width, sheet.Height));
                foreach (DrawingView view in sheet.DrawingViews)
                    Console.WriteLine(string.Format("  {0}: centre {1}, {2} cm, scale {3}", view.Name, view.Center.X, view.Center.Y, view.ScaleString));
            }
            return status;
        }
    }
}
