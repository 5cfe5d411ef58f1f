using System;
using System.Collections.Generic;
using System.IO;
using System.Text;
using Autodesk.iLogic.Exec;
using Autodesk.iLogic.Interfaces;
using Autodesk.iLogic.Runtime;
using Inventor;

namespace iLogicHost
{
    /// <summary>
    /// The host's side of the rule engine: wraps a rule's text in the class that the engine runs
    /// (IRuleInterface), hands the rule ThisDoc and ThisDrawing of the document, and reports errors
    /// with the rule's own line numbers.
    /// </summary>
    public class RulesHost : IRulesHost, IErrorList
    {
        // The lines of the wrapper before the rule's first line.
        private static readonly string[] Prefix =
        {
            "Public Class ThisRule",
            "Implements IRuleInterface",
            "'ddReference \"Autodesk.Inventor.Interop\"",
            "Public Sub Main() Implements IRuleInterface.Main",
        };
        private const string Suffix = @"End Sub
Private m_iLogicHost As IRulesHost
Public ThisDoc As ICadDoc
Public ThisDrawing As ICadDrawing
Public Sub SetHost(host As IRulesHost) Implements IRuleInterface.SetHost
m_iLogicHost = host
Dim hostObject As Object = host
ThisDoc = hostObject.ThisDoc
ThisDrawing = hostObject.ThisDrawing
End Sub
Public Sub RuleParametersInit() Implements IRuleInterface.RuleParametersInit
End Sub
Public Sub RuleParametersOutput() Implements IRuleInterface.RuleParametersOutput
End Sub
End Class
";
        private readonly OurDomainManager m_domainManager = new OurDomainManager("iLogic");
        private int m_ruleLineCount;
        private string m_source = string.Empty;

        public RulesHost(Document doc, InventorServerObject server)
        {
            ThisDoc = new CadDoc(doc, server);
            ThisDrawing = new CadDrawing(doc, server);
        }

        public ICadDoc ThisDoc { get; }

        public ICadDrawing ThisDrawing { get; }

        /// <summary>The errors of the last compile, as the error list received them.</summary>
        public List<string> Errors { get; } = new List<string>();

        public bool RuleFinished { get; private set; }

        /// <summary>
        /// The rule's header statements (AddReference, AddVbFile, AddResources) become comments that the
        /// compiler reads; the lines keep their numbers.
        /// </summary>
        public string WrapRule(string ruleText)
        {
            string[] lines = ruleText.Replace("\r\n", "\n").Split('\n');
            m_ruleLineCount = lines.Length;
            var sb = new StringBuilder();
            foreach (string line in Prefix)
                sb.AppendLine(line);
            foreach (string line in lines)
            {
                string trimmed = line.TrimStart();
                bool isHeader = trimmed.StartsWith("AddReference ", StringComparison.OrdinalIgnoreCase) ||
                                trimmed.StartsWith("AddVbFile ", StringComparison.OrdinalIgnoreCase) ||
                                trimmed.StartsWith("AddResources ", StringComparison.OrdinalIgnoreCase);
                sb.AppendLine(isHeader ? "'" + trimmed.Substring(1) : line);
            }
            sb.Append(Suffix);
            return sb.ToString();
        }

        /// <summary>
        /// Compiles and runs the rule; false when it did not compile. The rule's folder is where its
        /// AddReference and AddVbFile names are looked for.
        /// </summary>
        public bool RunRule(string ruleName, string ruleText, string ruleFolder)
        {
            Errors.Clear();
            m_source = string.Empty;
            RuleFinished = false;
            AppDomain domain = m_domainManager.GetOrCreateOtherDomain(ruleFolder);
            m_domainManager.SetAddinPath(ruleFolder);
            var exec = new AppDomExec { HostInterface = this };
            string assemblyName = exec.CompileCodeInOtherDomain(domain, ruleName, WrapRule(ruleText), true);
            if (string.IsNullOrEmpty(assemblyName))
                return false;
            exec.ExecCodeInOtherDomain(domain, assemblyName);
            return true;
        }

        public bool ShowCompilerErrors => true;

        public string CompileErrorDialogTitle(string codeName) => "Rule Compile Errors in " + codeName;

        public IErrorList GetErrorList() => this;

        public int GetUserLineNum(int compiledLineNum)
        {
            int line = compiledLineNum - Prefix.Length;
            return (line >= 1 && line <= m_ruleLineCount) ? line : 0;
        }

        public void SetCompilerMessages(string errors, string warnings, string title)
        {
            Console.Write(errors);
            if (!string.IsNullOrEmpty(warnings))
                Console.Write(warnings);
        }

        public void FinishRuleExecution()
        {
            RuleFinished = true;
        }

        public void SetSource(RuleSourceType sourceType, string sourceName)
        {
            m_source = sourceType == RuleSourceType.MAIN_RULE_SOURCE ? string.Empty : sourceName + ": ";
        }

        public void AddErrorMessage(int lineNum, int column, bool isWarning, string errorNumber, string message)
        {
            Errors.Add(string.Format("{0}line {1}, column {2}: {3} {4}", m_source, lineNum, column, errorNumber, message));
        }
    }
}
