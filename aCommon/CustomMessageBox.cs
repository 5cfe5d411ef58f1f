/*
 * Shows a cuMessageBox with caller-supplied message, title and button captions, owned by the
 * AutoCAD main window, and returns which button closed it as "1", "2" or "0".
 */
using System.Windows.Forms;

namespace aCommon {
    public class customMessageBox {
        public static string customMessageBoxMethod(string txtMessage, string txtTitle, string btn1Title, string btn2Title) {
            var mb = new cuMessageBox { lblMessage = { Text = txtMessage }, Text = txtTitle, btn1 = { Text = btn1Title}, btn2 = { Text = btn2Title}, StartPosition = FormStartPosition.CenterParent };
            Autodesk.AutoCAD.ApplicationServices.Application.ShowModalDialog(Autodesk.AutoCAD.ApplicationServices.Core.Application.MainWindow.Handle, mb, false);
            return mb.Button_id;
        }
    }
}
