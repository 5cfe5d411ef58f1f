/*
 * Wraps the server's LanguageTools to recognise and localise the primary model state name, and to
 * produce expression text that reads that name back at run time. The major release number captured
 * at construction decides which expression text is produced.
 */
namespace Autodesk.iLogic.Runtime
{
   using Inventor;

   public class ModelStateNameUtils
   {
      readonly int _majorRelease;
      readonly LanguageTools _languageTools;

      public ModelStateNameUtils(InventorServer server)
      {
         _languageTools = server.LanguageTools;
         _majorRelease = server.SoftwareVersion.Major;
      }

      public bool IsPrimaryModelStateName(string name)
      {
         // Null or empty is never a primary name and is not passed to LanguageTools.
         if (string.IsNullOrEmpty(name))
         {
            return false;
         }
         return _languageTools.IsValidPrimaryModelState(name);
      }

      public string CurrentPrimaryModelStateName
      {
         get { return _languageTools.CurrentPrimaryModelStateString; }
      }

      public string GetLocalizedName(string name)
      {
         if (IsPrimaryModelStateName(name))
         {
            return _languageTools.CurrentPrimaryModelStateString;
         }
         return name;
      }

      public string GetExpressionForCapture(string name)
      {
         // Matches only the exact current localized string, not other valid primary names. Any
         // other name returns null.
         if (name == _languageTools.CurrentPrimaryModelStateString)
         {
            if (_majorRelease == 26)
            {
               return "ThisDoc.Document.ComponentDefinition.ModelStates(1).Name";
            }
            return "ThisServer.LanguageTools.CurrentPrimaryModelStateString";
         }
         return null;
      }

      internal static string GetLanguageCode(InventorServer server)
      {
         var app = server as Inventor.Application;
         if (app != null)
         {
            return app.LanguageCode;
         }

         // When the server is not an Inventor.Application, the code comes from a culture built
         // from its Locale.
         return new System.Globalization.CultureInfo(server.Locale).Name;
      }
   }
}
