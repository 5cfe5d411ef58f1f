/*
 * Plugs into AutoCAD's load and unload cycle to set up authorization, exception logging and a
 * view-change hook on each document. On load it either trusts a local "debug" file or starts a
 * background login whose completion event sets the shared static authorization flags. Document
 * events attach a ViewChanged handler that adjusts layers only during view-cube actions. Errors
 * from the global exception hooks are written to the active editor, or to a message box if no
 * editor is available.
 */
using dordeLin;
using System;
using System.IO;
using System.Threading;
using System.Threading.Tasks;
using System.Windows.Forms;

namespace prideRa
{
    public class MyPlugin : Autodesk.AutoCAD.Runtime.IExtensionApplication
    {
        /// <summary>
        /// Kept in a static field so the login object, and its LoginCompleted subscription, stay
        /// alive after the async method returns.
        /// </summary>
        public static Configura.Lib.Credentials.Login login;
        public static bool isAuthorized = false;
        private bool viewChangeEventHandled = false;

        void Autodesk.AutoCAD.Runtime.IExtensionApplication.Initialize()
        {
            // Register general exception handlers
            AppDomain.CurrentDomain.UnhandledException += CurrentDomain_UnhandledException;
            Application.ThreadException += Application_ThreadException;

            // The relative path is resolved against the process working directory, so this depends
            // on where AutoCAD was started.
            if (System.IO.File.Exists("debug"))
            {
                // First-chance logging reports every thrown exception, even ones that are caught
                // later, so it is enabled only in this mode.
                AppDomain.CurrentDomain.FirstChanceException += FirstChanceException;
                psCommon.Methods.isValidAccessCode = true;
                isAuthorized = true;
            }
            else
            {
                pmAccess_Login();
            }

            // Creation, activation and becoming current all go to the same handler, so one
            // document can raise it several times.
            Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.DocumentCreated += DocumentManager_DocumentActivated;
            Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.DocumentActivated += DocumentManager_DocumentActivated;
            Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.DocumentBecameCurrent += DocumentManager_DocumentActivated;
        }

        private void DocumentManager_DocumentActivated(object sender, Autodesk.AutoCAD.ApplicationServices.DocumentCollectionEventArgs e)
        {
            if (e.Document != null)
            {
                // Removing before adding keeps one ViewChanged subscription per document however
                // often these events fire; removing a handler that is not attached does nothing.
                e.Document.ViewChanged -= Document_ViewChanged;
                e.Document.ViewChanged += Document_ViewChanged;
            }
        }

        private void Document_ViewChanged(object sender, System.EventArgs e)
        {
            Autodesk.AutoCAD.ApplicationServices.Document doc = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument;
            // Other view changes, such as pan or zoom outside a view-cube command, are ignored.
            if (doc != null && doc.CommandInProgress == "VIEWCUBEACTION")
            {
                Methods.managePs2dPs3dLayers();
            }
        }

        /// <summary>
        /// async void: the caller does not wait, so Initialize returns before authorization is
        /// known and isAuthorized stays false until LoginCompleted runs.
        /// </summary>
        private async void pmAccess_Login()
        {
            login = new Configura.Lib.Credentials.Login();
            login.LoginCompleted += LoginCompleted;
            Cursor.Current = Cursors.WaitCursor;
            
            // The program name is compared in lower case, so "ACAD" and "acad" pick the same
            // branch; any other program gets the second argument.
            if (aCommon.SysVarsGet.getProgram().ToLower() == "acad")
            {
                await Task.Run(() => login.VerifyUserNamePassword(250));
            }
            else
            {
                await Task.Run(() => login.VerifyUserNamePassword(501));
            }
        }

        private void LoginCompleted(object sender, Configura.Lib.Credentials.LoginCompleteEventArgs e)
        {
            // ToString then bool.Parse accepts "True" or "False" in any case; any other text
            // throws FormatException.
            isAuthorized = bool.Parse(e.isAuth.ToString());
            if (!isAuthorized)
            {
                psCommon.Methods.isValidAccessCode = false;
            }
            else
            {
                psCommon.Methods.isValidAccessCode = true;
            }
            // Resets the wait cursor set in pmAccess_Login.
            Cursor.Current = Cursors.Default;
        }

        private void CatalogsActiveCompleted(object sender, EventArgs e)
        {
        }

        void Autodesk.AutoCAD.Runtime.IExtensionApplication.Terminate()
        {
            AppDomain.CurrentDomain.UnhandledException -= CurrentDomain_UnhandledException;
            Application.ThreadException -= Application_ThreadException;
            AppDomain.CurrentDomain.FirstChanceException -= FirstChanceException;

            Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.DocumentActivated -= DocumentManager_DocumentActivated;

            // Clears the access flag so nothing stays authorized after unload.
            psCommon.Methods.isValidAccessCode = false;

            // Delete temp files
            Configura.Lib.BlockDownloader BlockDownloader = new Configura.Lib.BlockDownloader();
            BlockDownloader.DeleteTempFiles();
        }

        private void CurrentDomain_UnhandledException(object sender, UnhandledExceptionEventArgs e)
        {
            // ExceptionObject may not be an Exception; the cast then gives null and LogException
            // ignores it.
            Exception ex = e.ExceptionObject as Exception;
            LogException(ex, "Unhandled Exception");
        }

        private void Application_ThreadException(object sender, ThreadExceptionEventArgs e)
        {
            LogException(e.Exception, "Thread Exception");
        }

        private void FirstChanceException(object sender, System.Runtime.ExceptionServices.FirstChanceExceptionEventArgs e)
        {
            LogException(e.Exception, "First Chance Exception");
        }

        private void LogException(Exception ex, string type)
        {
            if (ex == null) return;
            var doc = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument;
            // With no open document there is no command line, so the message box is used.
            if (doc == null)
            {
                System.Windows.Forms.MessageBox.Show($"{type}: {ex.Message}\n{ex.StackTrace}");
                return;
            }
            var ed = doc.Editor;
            if (ed == null)
            {
                System.Windows.Forms.MessageBox.Show($"{type}: {ex.Message}\n{ex.StackTrace}");
                return;
            }
            ed.WriteMessage($"\n{type}: {ex.Message}\n{ex.StackTrace}\n");
        }
    }
}
