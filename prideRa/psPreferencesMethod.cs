/*
 * Prompts for the placement option with the keywords 2D, 3D and 2D3D, offers the stored value as
 * the default, and saves the answer to the registry.
 */
using Autodesk.AutoCAD.EditorInput;

using psCommon;

namespace prideRa
{
    /// <summary>psPreferences: the placement option (2D, 3D or 2D and 3D symbols) kept in the registry.</summary>
    public static class psPreferencesMethod
    {
        public static void psPreferences()
        {
            Editor ed = Autodesk.AutoCAD.ApplicationServices.Core.Application.DocumentManager.MdiActiveDocument.Editor;
            string current = registry.psPlacementOptionGet();
            PromptKeywordOptions pko = new PromptKeywordOptions("\nSymbol placement [2D/3D/2D3D]: ", "2D 3D 2D3D");
            // The default is set only when the stored value is one of the three keywords, so an
            // empty or unknown value leaves the prompt without a default.
            if (registry.isPsPlacementOption2D(current) || registry.isPsPlacementOption3D(current) || registry.isPsPlacementOption2D3D(current))
                pko.Keywords.Default = current;
            PromptResult pr = ed.GetKeywords(pko);
            // Cancelling or pressing Esc leaves the stored option unchanged.
            if (pr.Status != PromptStatus.OK)
                return;
            registry.psPlacementOptionSet(pr.StringResult);
            ed.WriteMessage("\nSymbol placement: {0}", registry.psPlacementOptionGet());
        }
    }
}
