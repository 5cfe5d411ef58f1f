// 013: the WELVOVO command, run in the AutoCAD stand-in's host, opens the panel builder; once the builder closes, the command opens it again.
using System.Linq;
using System.Windows.Forms;
using Xunit;

public class Part013_PBCADv8Tests
{
    [Fact]
    public void Welvovo_OpensTheBuilder_AndOpensItAgainOnceItClosed()
    {
        SelreBex.v8.cComm.INI_Write("WELVOVO", "Current Selected Type", "", SelreBex.v8.cComm.iniPath("WELVOVO"));
        int opened = 0;
        using (var close = new Timer { Interval = 200 })
        {
            close.Tick += (s, e) =>
            {
                // the builder's own timer titles it once loading is done; it is not closed from inside the builder's DoEvents
                // (its Shown draws the type's picture with one, and goes on with the closed builder's cleared state)
                if (new System.Diagnostics.StackTrace().GetFrames().Any(fr => fr.GetMethod().Name == "DoEvents")) return;
                foreach (Form f in Application.OpenForms.Cast<Form>().Where(f => f.Visible && f.Text.Contains("Panel Builder")).ToList())
                {
                    opened++;
                    f.Close();
                }
            };
            close.Start();
            // "dlg:wait" leaves each builder to the user (here the timer above)
            AcadHost.Host.Run(new[] { typeof(PBCAD.v8.PBCAD.v8.MyCommands).Assembly }, new[] { "WELVOVO", "dlg:wait", "WELVOVO", "dlg:wait" });
        }
        Assert.Equal(2, opened);
    }
}
