/*
 * Compiles rule code and runs the resulting assembly inside another AppDomain. Each call copies
 * the needed settings into a fresh serializable AppDomExec and has the other domain run one of its
 * methods through DoCallBack. That copy lives in the other domain, so results come back through
 * domain data slots ("CurrentAssem", "ErrorLine", "iLogicDllCount") rather than through fields.
 * Compiler diagnostics are mapped back to the user's line numbers and to external source or rule
 * names, then either shown through the host or thrown. Running finds the compiled assembly by full
 * name, creates its IRuleInterface type and calls the rule's steps in a fixed order.
 */
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Reflection;
using System.Text;
using Autodesk.iLogic.Exec.Properties;
using Autodesk.iLogic.Interfaces;
using Microsoft.CodeAnalysis;
using Microsoft.CodeAnalysis.Emit;
using Microsoft.CodeAnalysis.VisualBasic;
using Microsoft.CodeAnalysis.VisualBasic.Syntax;

namespace Autodesk.iLogic.Exec
{
    [Serializable]
    public partial class AppDomExec
    {
        /// <summary>
        /// Display name of the rule; ErrorTitle passes it to the host to build the compile error
        /// dialog title.
        /// </summary>
        public string CodeName
        {
            get;
            private set;
        }

        public string CodeText
        {
            get;
            private set;
        }

        /// <summary>
        /// Full assembly name that ExecCodeHere compares, exactly, against the assemblies loaded in
        /// the current domain.
        /// </summary>
        public string AssemblyName
        {
            get;
            private set;
        }

        /// <summary>
        /// Host callbacks for line mapping, error lists and rule execution; it is copied into each
        /// new instance made for DoCallBack.
        /// </summary>
        public IRulesHost HostInterface
        {
            get;
            set;
        }

        /// <summary>
        /// Directory of this class's own assembly, filled in by CompileCodeInOtherDomain before it
        /// is copied to the other domain's instance.
        /// </summary>
        private string m_applicationBase;
        private bool m_checkUnsafeCode;

        /// <summary>
        /// Returns whatever full name the other domain stored under "CurrentAssem".
        /// RegisterAssembly stores string.Empty there for a null assembly, so an empty result means
        /// no assembly was produced.
        /// </summary>
        public string CompileCodeInOtherDomain(AppDomain otherDomain, string codeName, string codeText, bool checkUnsafeCode)
        {
            string assemblyPath = this.GetType().Assembly.Location;
            m_applicationBase = Path.GetDirectoryName(assemblyPath);
            m_checkUnsafeCode = checkUnsafeCode;
            // Every value must be set here, before DoCallBack, because the instance is serialized
            // into the other domain and later changes on this side would not reach it.
            var exec = new AppDomExec
            {
                CodeName = codeName,
                CodeText = codeText,
                HostInterface = HostInterface,
                m_applicationBase = m_applicationBase,
                m_checkUnsafeCode = m_checkUnsafeCode
            };
            otherDomain.DoCallBack(exec.CompileCodeHere);
            // GetData is read from otherDomain, where the compile ran; a missing "CurrentAssem"
            // entry would make ToString throw.
            return otherDomain.GetData("CurrentAssem").ToString();
        }

        /// <summary>
        /// A null or empty name means there is nothing to run, so it returns without touching the
        /// other domain.
        /// </summary>
        public void ExecCodeInOtherDomain(AppDomain otherDomain, string assemName)
        {
            if (string.IsNullOrEmpty(assemName))
                return;
            var exec = new AppDomExec { HostInterface = HostInterface, AssemblyName = assemName };
            otherDomain.DoCallBack(exec.ExecCodeHere);
        }

        /// <summary>
        /// The file is listed only after it has been written, so if WriteAllText throws,
        /// sourceFiles never names a file that was not written.
        /// </summary>
        private void WriteTempSourceFile(string filename, string text, IList<string> sourceFiles)
        {
            File.WriteAllText(filename, text, Encoding.UTF8);
            sourceFiles.Add(filename);
        }

        /// <summary>
        /// Turns every diagnostic into a formatted error or warning line and an error-list entry,
        /// recording the first error's user line in curDomain under "ErrorLine". sourceType stays
        /// MAIN_RULE_SOURCE unless external sources exist. In that case it is reset for each
        /// diagnostic from the file path: e.g. with 2 external source files, 1 external rule, not
        /// two-part and file number 3, GetSourceName picks externRuleNames[3-1-2], which is
        /// externRuleNames[0].
        /// </summary>
        private void ProcessCompilerErrors(EmitResult result, List<string> externSourceFiles, List<string> externRuleNames, bool isTwoPartSource, List<string> sourceFiles, Dictionary<string, int> dllLineNumbers, AppDomain curDomain)
        {
            IErrorList errorList = HostInterface.GetErrorList();
            bool hasExternalSources = (externSourceFiles.Count > 0) || (externRuleNames.Count > 0);
            RuleSourceType sourceType = RuleSourceType.MAIN_RULE_SOURCE;
            StringBuilder compileErrorsBuilder = InitializeErrorMessages();
            StringBuilder compileWarningsBuilder = new StringBuilder();
            int errorLineNum = 0;

            bool hasAmbiguousError = false;
            // A first pass over the diagnostics is needed because the BC2000 filter below must
            // know about any BC2017 before it sees the first diagnostic.
            foreach (var diag in result.Diagnostics)
            {
                if (diag.Id == "BC2017") // 'name is ambiguous
                {
                    hasAmbiguousError = true;
                    break;
                }
            }

            foreach (Diagnostic diag in result.Diagnostics)
            {
                if (hasAmbiguousError && diag.Id == "BC2000") // 'name is ambiguous' can generate too many error messages
                    continue;

                FileLinePositionSpan lineSpan = diag.Location.GetLineSpan();
                if (hasExternalSources)
                {
                    string path = lineSpan.Path;
                    string reference;
                    if (sourceFiles.Count == 0)
                        reference = ExternalSources.GetSourceName(ExternalSources.GetSourceFileNumber(path), isTwoPartSource, externSourceFiles, externRuleNames, out sourceType);
                    else
                        reference = ExternalSources.GetDebugSourceName(path, isTwoPartSource, sourceFiles, externSourceFiles, externRuleNames, out sourceType);
                    if (errorList != null)
                        errorList.SetSource(sourceType, reference);
                }

                int userLineNum = 0;
                // Roslyn line positions are zero-based, so one is added before the host maps the
                // line; external files keep their own numbering unchanged.
                int curLineNum = lineSpan.StartLinePosition.Line + 1;
                if (sourceType == RuleSourceType.MAIN_RULE_SOURCE)
                    userLineNum = HostInterface.GetUserLineNum(curLineNum);
                else
                {
                    userLineNum = curLineNum;
                }

                // The 'ambiguous base class' error is not associated with a source line, so use the line number in between the quotes.
                if (userLineNum == 0 && diag.Id == "BC2017") // 'name is ambiguous'
                    userLineNum = ExternalSources.FindDllLineNumber(diag.GetMessage(), dllLineNumbers);

                bool isError = (diag.Severity == DiagnosticSeverity.Error);
                if (isError)
                {
                    compileErrorsBuilder.AppendLine(string.Format(CultureInfo.CurrentCulture, Resources.ErrorOnLine_Format, userLineNum, diag.GetMessage()));
                }
                else
                {
                    compileWarningsBuilder.AppendLine(string.Format(CultureInfo.CurrentCulture, Resources.WarningOnLine_Format, userLineNum, diag.GetMessage()));
                }

                if (errorList != null)
                    errorList.AddErrorMessage(
                            userLineNum,
                            lineSpan.StartLinePosition.Character,
                            !isError,
                            diag.Id,
                            diag.GetMessage());

                // errorLineNum only acts as a flag here, so only the first error's line is stored,
                // and warnings never set it.
                if ((errorLineNum == 0) && isError)
                {
                    curDomain.SetData("ErrorLine", userLineNum);
                    errorLineNum++;
                }
            }

            // When the host does not show compiler errors, the errors go out as a FormatException
            // whose text is the title, a blank line and the error lines; warnings are dropped in
            // that case.
            if (HostInterface.ShowCompilerErrors)
            {
                HostInterface.SetCompilerMessages(compileErrorsBuilder.ToString(), compileWarningsBuilder.ToString(), ErrorTitle);
            }
            else
            {
                throw new System.FormatException(compileErrorsBuilder.ToString());
            }
        }

        // This method is called when the creation of the assembly succeeded (no compilation issues)
        // but a problem was found in the code. The only problem we've seen so far is a reference to
        // an external rule or source file that does not exist. We report these problems as errors
        // during the compilation stage.
        private void RecordExternalReferenceError(string errorMessage, string keyword, string itemName, string ruleText, StringBuilder errorMessages)
        {
            // A result of 0 means the reference line was not found; it is kept as 0 rather than
            // passed through GetUserLineNum.
            int errorLineNum = ExternalSources.FindExternalReferenceLineNumber(ruleText, keyword, itemName);
            if (errorLineNum > 0)
                errorLineNum = HostInterface.GetUserLineNum(errorLineNum);
            IErrorList errorList = HostInterface.GetErrorList();
            if (errorList != null)
                errorList.AddErrorMessage(
                        errorLineNum,
                        1, // column position of error
                        false,
                        "I2000",
                        errorMessage);

            errorMessages.AppendLine(string.Format(CultureInfo.CurrentCulture, Resources.ErrorOnLine_Format, errorLineNum, errorMessage));
        }

        /// <summary>
        /// Asked of the host on every read, so it follows the current CodeName.
        /// </summary>
        private string ErrorTitle
        {
            get
            {
                return HostInterface.CompileErrorDialogTitle(CodeName);
            }
        }

        /// <summary>
        /// Starts the error text with the title and a blank line; ProcessCompilerErrors appends one
        /// line per error after them.
        /// </summary>
        private StringBuilder InitializeErrorMessages()
        {
            StringBuilder errors = new StringBuilder();
            errors.AppendLine(ErrorTitle);
            errors.AppendLine();
            return errors;
        }

        /// <summary>
        /// Runs in the domain the instance was sent to; the assembly must already be loaded there,
        /// otherwise it returns without running anything.
        /// </summary>
        public void ExecCodeHere()
        {
            Assembly assem = null;
            foreach (Assembly curAssem in AppDomain.CurrentDomain.GetAssemblies())
            {
                if (curAssem.FullName == AssemblyName)
                {
                    assem = curAssem;
                    break;
                }
            }
            if (assem == null)
                return;

            ExecRuleInAssembly(assem);
        }

        /// <summary>
        /// For a null assembly only "CurrentAssem" is set, to an empty string. Otherwise it stores
        /// the name, resets "ErrorLine" to 0 and raises the domain's DLL count by one, e.g. 2
        /// becomes 3.
        /// </summary>
        private static void RegisterAssembly(Assembly assem)
        {
            AppDomain appDom = AppDomain.CurrentDomain;

            if (assem == null)
            {
                appDom.SetData("CurrentAssem", string.Empty);
                return;
            }

            appDom.SetData("CurrentAssem", assem.FullName);
            appDom.SetData("ErrorLine", 0);

            int iCount = OurDomainManager.GetData<int>(appDom, "iLogicDllCount");
            appDom.SetData("iLogicDllCount", iCount + 1);
        }

        /// <summary>
        /// The order is required: the host is set before parameters are read in, Main runs, then
        /// outputs are written back and the host is told the run finished. An exception from any
        /// step skips the steps after it, including FinishRuleExecution.
        /// </summary>
        public void ExecRuleInAssembly(Assembly assem)
        {
            object oInterface = CreateObjectWithInterface(assem, "IRuleInterface");
            if (oInterface == null)
            {
                return; // This is an error!
            }
            IRuleInterface iInterface = (IRuleInterface)oInterface;
            iInterface.SetHost(HostInterface);
            iInterface.RuleParametersInit();
            iInterface.Main();
            iInterface.RuleParametersOutput();
            HostInterface.FinishRuleExecution();
        }

        /// <summary>
        /// Find a type included in the assembly that contains the name of the interface being used. Then
        /// return an instance of that type.
        /// 
        /// NOTE: We only use this method for our own assemblies, so it's safe for us to compare the assemblies
        /// provided by LoadFrom versus CreateInstance
        /// </summary>
        public static object CreateObjectWithInterface(Assembly a, string interfaceName)
        {
            // The first type in GetTypes order that has an interface of that name, matched
            // ignoring case, is created with its parameterless constructor. If no type matches,
            // null is returned.
            Type[] types = a.GetTypes();
            foreach (Type t in types)
            {
                if (t.GetInterface(interfaceName, true) != null)
                {
                    return a.CreateInstance(t.FullName);
                }
            }
            return null;
        }
    }
}
