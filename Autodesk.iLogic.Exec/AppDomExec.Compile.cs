/*
 * Turns rule source text into a loaded assembly. CompileCodeHere reads the header comments of the
 * first source to get DLL names, extra VB files and resource files, then gathers those files and
 * references. If any of them is missing or not allowed, it stops with one combined error report.
 * Otherwise it hashes the inputs into an assembly name and reuses an already loaded assembly of
 * that name, or it parses and compiles the sources with Roslyn. When m_checkUnsafeCode is set,
 * RuleInspector scans the image before it is loaded. Each failure path calls
 * RegisterAssembly(null) before its errors are reported.
 */
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Text;
using Autodesk.iLogic.Exec.Properties;
using Autodesk.iLogic.Exec.Security;
using Autodesk.iLogic.Interfaces;
using Microsoft.CodeAnalysis;
using Microsoft.CodeAnalysis.Emit;
using Microsoft.CodeAnalysis.VisualBasic;

namespace Autodesk.iLogic.Exec
{
    public partial class AppDomExec
    {
        // The host leaves the header statements in the code text as comments: the first letter of
        // the keyword is replaced by a quote, e.g. 'ddReference "Survey.dll".
        const string AddReferenceKeyword = "AddReference";
        const string AddVbFileKeyword = "AddVbFile";
        const string AddResourcesKeyword = "AddResources";

        /// <summary>
        /// Compiles CodeText (one rule, or the two parts that PartialRulePackager combined) with its external
        /// source files and referenced DLLs, loads the assembly and registers it under "CurrentAssem". An
        /// assembly of the same sources already loaded is registered again instead of being rebuilt.
        /// </summary>
        public void CompileCodeHere()
        {
            AppDomain curDomain = AppDomain.CurrentDomain;
            // Only the first part's header is read, and only the first part is edited for the
            // Vault object; a second part is compiled as it stands.
            bool isTwoPartSource = PartialRulePackager.IsCombinedString(CodeText);
            string[] mainSources = isTwoPartSource ? PartialRulePackager.SeparateStrings(CodeText) : new[] { CodeText };
            string ruleText = mainSources[0];

            var dllNames = new List<string>();
            var externSourceFiles = new List<string>();
            var externRuleNames = new List<string>();
            var resourceFileNames = new List<string>();
            // The four lists are filled in place; externRuleNames stays empty here and is only
            // passed on to ProcessCompilerErrors.
            ReadHeader(ruleText, dllNames, externSourceFiles, resourceFileNames);

            StringBuilder referenceErrors = InitializeErrorMessages();
            bool hasReferenceErrors = false;
            var sources = new List<string>(mainSources);
            string addinPath = OurDomainManager.GetData<string>(curDomain, OurDomainManager.AddinPathPropertyName);
            foreach (string sourceFile in externSourceFiles)
            {
                // A relative file name is resolved against the add-in folder when the domain has
                // one; otherwise it is used as written.
                string path = (addinPath != null && !Path.IsPathRooted(sourceFile)) ? Path.Combine(addinPath, sourceFile) : sourceFile;
                if (File.Exists(path))
                    sources.Add(ExternalSources.ReadSourceFile(path));
                else
                {
                    // A missing file is recorded and the loop goes on, so all missing files are
                    // listed together.
                    RecordExternalReferenceError(string.Format(CultureInfo.CurrentCulture, "File '{0}' not found.", sourceFile), AddVbFileKeyword, sourceFile, ruleText, referenceErrors);
                    hasReferenceErrors = true;
                }
            }

            // The Vault object is added only when the rule uses it and Autodesk.iLogic.Vault.dll
            // sits in the application folder.
            bool needVault = iLogicVaultForCompiler.HasiLogicVaultObject(ruleText) && File.Exists(Path.Combine(m_applicationBase, "Autodesk.iLogic.Vault.dll"));
            if (needVault)
            {
                // ruleText is changed by reference, so the line lookups and error records below
                // see the edited text.
                iLogicVaultForCompiler.RemoveConstructorCall(ref ruleText);
                sources[0] = iLogicVaultForCompiler.AddiLogicVaultObject(ruleText);
            }

            var references = new List<MetadataReference>();
            ExternalReferences.AddSystemReferences(references);
            ExternalReferences.AddiLogicReferences(references, m_applicationBase, needVault);
            // Line numbers are taken from the names as read from the header, before
            // AddExpandedSystemDlls is given the list.
            Dictionary<string, int> dllLineNumbers = ExternalSources.GetDllLineNumbers(dllNames, ruleText);
            ExternalReferences.AddExpandedSystemDlls(dllNames);
            // Names that match an already referenced system DLL are left out, because the finder
            // would otherwise look for them again.
            var finder = new AssemblyFinder(dllNames.Where(n => !ExternalReferences.MatchesReferencedSystemDll(n)), OurDomainManager.FullDllNameToLoad);
            foreach (string unsafeName in finder.UnsafeDllNames)
            {
                RecordExternalReferenceError(string.Format(CultureInfo.CurrentCulture, "'{0}' may not be referenced.", unsafeName), AddReferenceKeyword, unsafeName, ruleText, referenceErrors);
                hasReferenceErrors = true;
            }
            foreach (string dllPath in finder.FoundDllNames)
            {
                if (!File.Exists(dllPath))
                {
                    string name = Path.GetFileName(dllPath);
                    // The name is reported without its .dll extension, in the same form the rule
                    // wrote after 'ddReference.
                    RecordExternalReferenceError(string.Format(CultureInfo.CurrentCulture, "File '{0}' not found.", name), AddReferenceKeyword, AssemblyFinder.RemoveDllExtension(name), ruleText, referenceErrors);
                    hasReferenceErrors = true;
                    continue;
                }
                // Each found DLL is registered with the domain manager as well as passed to the
                // compiler.
                OurDomainManager.AddDllRef(dllPath);
                references.Add(MetadataReference.CreateFromFile(dllPath));
            }
            // Reference errors are reported only after every external file and DLL has been
            // checked; in that case nothing is compiled.
            if (hasReferenceErrors)
            {
                ReportErrors(referenceErrors.ToString());
                return;
            }

            // The hash covers DLL names, resource names and all sources, including the Vault
            // edits, so identical inputs give the same name and the cached assembly below.
            AssemblyName = "iLogicRule" + RuleSourceHash.Calculate(dllNames, resourceFileNames, sources.ToArray());
            Assembly loaded = OurDomainManager.FindLoadedAssembly(AssemblyName);
            if (loaded != null)
            {
                RegisterAssembly(loaded);
                return;
            }

            // Only while debugging are the sources written out, so that the debugger can show them.
            var sourceFiles = new List<string>();
            // TempFiles keeps the written paths, so the files can be found again after compiling.
            if (Debugger.IsAttached)
            {
                for (int i = 0; i < sources.Count; i++)
                    WriteTempSourceFile(Path.Combine(Path.GetTempPath(), SourceFileName(i, ".vb")), sources[i], sourceFiles);
                TempFiles.Add(sourceFiles);
            }

            // The VB _MYTYPE symbol is set to "Windows" when any source uses the My namespace, and
            // to "Empty" otherwise.
            var symbols = new[] { new KeyValuePair<string, object>("_MYTYPE", MyNamespaceFinder.UsesMy(sources.ToArray()) ? "Windows" : "Empty") };
            var parseOptions = new VisualBasicParseOptions(LanguageVersion.Latest, DocumentationMode.None, SourceCodeKind.Regular, symbols);
            var trees = new List<SyntaxTree>();
            for (int i = 0; i < sources.Count; i++)
            {
                // Without temp files each tree still gets a distinct path, e.g. iLogicRuleX.dll,
                // iLogicRuleX.1.dll, iLogicRuleX.2.dll.
                string path = (sourceFiles.Count > 0) ? sourceFiles[i] : SourceFileName(i, ".dll");
                trees.Add(VisualBasicSyntaxTree.ParseText(sources[i], parseOptions, path, Encoding.UTF8));
            }
            // With Option Strict off, rules may call members late bound through NewLateBinding,
            // which RuleInspector checks for separately.
            var options = new VisualBasicCompilationOptions(OutputKind.DynamicallyLinkedLibrary,
                globalImports: ExternalReferences.GetGlobalImports(needVault),
                optionStrict: OptionStrict.Off, optionInfer: true, optionExplicit: true,
                optimizationLevel: (sourceFiles.Count > 0) ? OptimizationLevel.Debug : OptimizationLevel.Release);
            var compilation = VisualBasicCompilation.Create(AssemblyName, trees, references, options);

            using (var peStream = new MemoryStream())
            using (var pdbStream = new MemoryStream())
            {
                // A PDB is emitted only when source files were written, so only a debugging
                // session gets symbols.
                EmitResult result = (sourceFiles.Count > 0) ? compilation.Emit(peStream, pdbStream) : compilation.Emit(peStream);
                if (!result.Success)
                {
                    RegisterAssembly(null);
                    ProcessCompilerErrors(result, externSourceFiles, externRuleNames, isTwoPartSource, sourceFiles, dllLineNumbers, curDomain);
                    return;
                }
                byte[] image = peStream.ToArray();
                if (m_checkUnsafeCode)
                {
                    // The scan runs on the emitted bytes before loading, so a rule with a
                    // forbidden member is never loaded.
                    List<string> unsafeMembers = RuleInspector.FindUnsafeMembers(image);
                    if (unsafeMembers.Count > 0)
                    {
                        StringBuilder errors = InitializeErrorMessages();
                        IErrorList errorList = HostInterface.GetErrorList();
                        foreach (string member in unsafeMembers)
                        {
                            string message = string.Format(CultureInfo.CurrentCulture, "'{0}' is not allowed in this rule.", member);
                            if (errorList != null)
                                errorList.AddErrorMessage(0, 1, false, "I2001", message);
                            errors.AppendLine(string.Format(CultureInfo.CurrentCulture, Resources.ErrorOnLine_Format, 0, message));
                        }
                        ReportErrors(errors.ToString());
                        return;
                    }
                }
                RegisterAssembly((sourceFiles.Count > 0) ? Assembly.Load(image, pdbStream.ToArray()) : Assembly.Load(image));
            }
        }

        private string SourceFileName(int fileNumber, string extension)
        {
            // File 0 takes the bare assembly name, and later files add their index; e.g. index 2
            // with ".vb" gives AssemblyName.2.vb.
            return (fileNumber == 0) ? AssemblyName + extension : AssemblyName + "." + fileNumber.ToString(CultureInfo.InvariantCulture) + extension;
        }

        /// <summary>
        /// Collects the names of the header statements ('ddReference, 'ddVbFile, 'ddResources), which end at
        /// the first "End" line.
        /// </summary>
        private static void ReadHeader(string ruleText, List<string> dllNames, List<string> externSourceFiles, List<string> resourceFileNames)
        {
            var reader = new StringReader(ruleText);
            string line;
            while ((line = reader.ReadLine()) != null)
            {
                string curLine = line.Trim();
                // The header ends only when "End" is followed by whitespace, as in "End Sub"; a
                // bare "End" or "Ending" does not stop it.
                if (curLine.StartsWith("End", StringComparison.OrdinalIgnoreCase) && curLine.Length > 3 && char.IsWhiteSpace(curLine[3]))
                    break;
                string argument = null;
                // The keywords are matched in their commented form, e.g. 'ddReference, since the
                // host leaves the header in the code that way.
                if (ExternalSources.ExtractName(curLine, "'" + AddReferenceKeyword.Substring(1), ref argument))
                    AddArguments(argument, dllNames);
                else if (ExternalSources.ExtractName(curLine, "'" + AddVbFileKeyword.Substring(1), ref argument))
                    AddArguments(argument, externSourceFiles);
                else if (ExternalSources.ExtractName(curLine, "'" + AddResourcesKeyword.Substring(1), ref argument))
                    AddArguments(argument, resourceFileNames);
            }
        }

        private static void AddArguments(string arguments, List<string> names)
        {
            // The argument must start with whitespace, so text run straight into the keyword adds
            // nothing.
            if (arguments.Length == 0 || !char.IsWhiteSpace(arguments[0]))
                return;
            foreach (string argument in arguments.Split(','))
            {
                // Straight and curly quotes are both stripped; e.g. ` "A.dll", “B.dll”` yields
                // A.dll and B.dll, and empty entries are dropped.
                string name = argument.Trim().Trim('"', '\u201C', '\u201D');
                if (name.Length > 0)
                    names.Add(name);
            }
        }

        /// <summary>
        /// Like ProcessCompilerErrors: the host shows the errors, or they are thrown.
        /// </summary>
        private void ReportErrors(string errors)
        {
            // The null registration comes first, so it happens even when the errors are thrown.
            RegisterAssembly(null);
            if (HostInterface.ShowCompilerErrors)
                HostInterface.SetCompilerMessages(errors, string.Empty, ErrorTitle);
            else
                throw new FormatException(errors);
        }
    }
}
