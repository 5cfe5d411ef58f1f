using Autodesk.AutoCAD.ApplicationServices;

namespace aCommon {
    /// <summary>
    /// Runs AutoCAD commands with their answers, as typed at the command line, in the active
    /// document.
    /// </summary>
    public static class CommandLine {
        public static void Command(params object[] args) {
            Application.DocumentManager.MdiActiveDocument.Editor.Command(args);
        }

        /// <summary>
        /// Sets an undo mark, so Undo goes back to here.
        /// </summary>
        public static void UndoMark() {
            Command("_.UNDO", "_Mark");
        }

        /// <summary>
        /// Undoes back to the last undo mark.
        /// </summary>
        public static void Undo() {
            Command("_.UNDO", "_Back");
        }

        /// <summary>
        /// Purges every unused named object, without asking for each.
        /// </summary>
        public static void Purge() {
            Command("_.-PURGE", "_All", "*", "_No");
        }
    }
}
