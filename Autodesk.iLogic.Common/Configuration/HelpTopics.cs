/*
 * Names the .htm help pages for iLogic features such as the rule editor, event triggers, forms and
 * design copy, as compile-time string constants. Because they are const, each value is copied into
 * calling assemblies when those are compiled, so renaming a page means rebuilding those callers.
 */
namespace Autodesk.iLogic.Common.Configuration
{
    /// <summary>
    /// This is the choice of available help topics not shipped with the main iLogic set of help files.
    /// </summary>
    public static class HelpTopics
    {
        /// <summary>
        /// Default is the one topic whose value starts with '/'; every other entry is a bare file
        /// name.
        /// </summary>
        public const string Default = "/iLogic_Overview.htm";
        public const string AboutILogic = "About_iLogic.htm";
        public const string EventTriggers = "Event_Triggers.htm";
        public const string PlaceComponent = "Place_iLogic_Component.htm";
        public const string RuleEditor = "Rule_Editor.htm";
        public const string RuleEditorOptions = "Rule_Editor_Options.htm";
        public const string CodeSnippets = "Code_Snippets.htm";
        public const string RuleBrowser = "Rule_Browser.htm";
        public const string ExternalRules = "External_Rules.htm";
        public const string Configuration = "iLogic_Configuration.htm";
        public const string DesignCopy = "ILOGIC_DESIGN_COPY.htm";
        public const string DesignCopySettings = "ILOGIC_DESIGN_COPY_SETTINGS.htm";
        public const string FormEditor = "ILOGIC_FORM_EDITOR.htm";
        public const string FormsAndRulesEditor = "ILOGIC_FORMS_AND_RULES_EDITOR.htm";
        public const string RuleLogger = "Rule_Logger.htm";
        public const string EntityName = "ILOGIC_ENTITY_NAME.htm";
        public const string DrawingCaptureCurrentState = "ILOGIC_CAPTURE_DRAWING_STATE.htm";
    }
}
