using System;
using System.Collections.Generic;
using System.Linq;
using System.IO;
using System.Globalization;

using Autodesk.iLogic.Interfaces;
using Autodesk.iLogic.Common;
using Autodesk.iLogic.Common.Utility;

namespace Autodesk.iLogic.Exec
{
    public static class ExternalSources
    {
        /// <summary>
        /// Read source text from a file someplace in the file system.
        /// The sources should have already been verified to exist, so no need to worry about
        /// "file not found" exceptions...
        /// </summary>
        /// <param name="fileName"></param>
        /// <returns></returns>
        public static string ReadSourceFile(string fileName)
        {
            return File.ReadAllText(fileName);
        }

        /// <summary>
        /// Extract a source file or rule name that follows a given prefix
        /// Leading and/or trailing whitespace must be removed before calling this method...
        /// </summary>
        /// <param name="fullName">Input string consists of prefix and item name.</param>
        public static bool ExtractName(string fullName, string prefix, ref string extractedName)
        {
            // The prefix comparison is case-sensitive; extractedName is left unchanged on failure.
            int prefixLen = prefix.Length;
            if (fullName.Length < prefixLen)
                return false;

            string pre = fullName.Substring(0, prefixLen);
            if (pre != prefix)
                return false;

            extractedName = fullName.Substring(prefixLen);
            return true;
        }

        public static int GetSourceFileNumber(string fileName)
        {
            // We insert this substring before the ".dll" extension in the 
            // generated file that we send to the compiler:
            string extString = Path.GetExtension(Path.GetFileNameWithoutExtension(fileName));

            if (string.IsNullOrEmpty(extString))
                return 0;

            // Remove the dot at the beginning of the extension:
            if (extString[0] == '.')
                extString = extString.Substring(1);

            return int.Parse(extString, CultureInfo.InvariantCulture);
        }

        internal static string GetSourceName(int fileNum, bool isTwoPartSource, IList<string> externSourceFiles, IList<string> externRuleNames, out RuleSourceType sourceType)
        {
            // In two-part sources file 1 is the second main part, so numbers shift down by one.
            // Anything at 0 or below is the main rule.
            if (isTwoPartSource)
                fileNum--;
            sourceType = RuleSourceType.MAIN_RULE_SOURCE;
            if (fileNum <= 0)
                return string.Empty;
            // External source files come first (1..n), then external rules (n+1..n+m); numbers
            // past that map to the main rule.
            if (fileNum <= externSourceFiles.Count)
            {
                sourceType = RuleSourceType.EXTERNAL_SOURCE;
                return externSourceFiles[fileNum - 1];
            }
            int sourceFileCount = externSourceFiles.Count;
            if ((fileNum >= 1 + sourceFileCount) && (fileNum <= sourceFileCount + externRuleNames.Count))
            {
                sourceType = RuleSourceType.EXTERNAL_RULE;
                return externRuleNames[fileNum - 1 - sourceFileCount];
            }
            return string.Empty;
        }

        internal static string GetDebugSourceName(string fileName, bool isTwoPartSource,
            IList<string> sourceFiles,
            IList<string> externSourceFiles, IList<string> externRuleNames, out RuleSourceType sourceType)
        {
            for (int i = 0; i < sourceFiles.Count; i++)
            {
                if (string.Equals(sourceFiles[i], fileName, StringComparison.OrdinalIgnoreCase))
                {
                    // The list index is used as the file number, so index 0 is the main rule.
                    return GetSourceName(i, isTwoPartSource, externSourceFiles, externRuleNames, out sourceType);
                }
            }
            sourceType = RuleSourceType.MAIN_RULE_SOURCE;
            return string.Empty;
        }

        /// <summary>
        /// Find the line on which an external source file or rule is referenced.
        /// </summary>
        /// <param name="codeText"></param>
        /// <param name="keyWord"></param>
        /// <param name="referenceName">Name of the external source file or rule include in argument.</param>
        /// <returns>Found line number. Returns 0 if failed.</returns>
        internal static int FindExternalReferenceLineNumber(string codeText, string keyWord, string referenceName)
        {
            // The keyword's first character is replaced by a quote, so the keyword is looked for
            // as a comment line. The keyword must be followed by whitespace and an argument.
            string externRefKeyword = "'" + keyWord.Substring(1);
            int iNumChar = externRefKeyword.Length;
            var stringReader = new StringReader(codeText);
            string codeLine;
            int lineNum = 1;
            while ((codeLine = stringReader.ReadLine()) != null)
            {
                string curLine = codeLine.Trim();
                if ((curLine.Length > iNumChar + 1) && (curLine.StartsWith(externRefKeyword, StringComparison.OrdinalIgnoreCase)) &&
                    char.IsWhiteSpace(curLine[iNumChar]))
                {
                    string sourceOrRuleName = ReadArgument(curLine.Substring(iNumChar + 1));
                    if (string.Equals(sourceOrRuleName, referenceName, StringComparison.OrdinalIgnoreCase))
                        return lineNum;
                }
                else if ((curLine.Length > 3) && (curLine.StartsWith("End", StringComparison.OrdinalIgnoreCase)) &&
                    char.IsWhiteSpace(curLine[3]))
                {
                    break;
                }
                lineNum++;
            }
            return 0;
        }

        private static string ReadArgument(string sourceLine)
        {
            var refName = string.Empty;
            bool inQuotes = false;
            // Returns the text inside the first pair of quotes. Without quotes the whole rest of
            // the line is returned.
            foreach (var c in sourceLine)
            {
                if (VbParseStateUtils.IsDoubleQuote(c))
                {
                    if (!inQuotes)
                        inQuotes = true;
                    else
                        return refName;
                }
                else
                {
                    refName += c.ToString();
                }
            }
            return refName;
        }

        /// <summary>
        /// Look for all lines with the keyword "AddReference". Search each of these lines for the argument
        /// that represents a DLL or EXE file name, and remember the line number of each name.
        /// </summary>
        /// <param name="dllNames">DLL file names referenced in the rule.</param>
        /// <param name="ruleText">The source text of the rule.</param>
        internal static Dictionary<string, int> GetDllLineNumbers(List<string> dllNames, string ruleText)
        {
            var dllLineNumbers = new Dictionary<string, int>();
            foreach (var dllName in dllNames)
            {
                // Full assembly names are skipped, so the ambiguity lookup cannot give them a
                // line.
                if (OurDomainManager.IsAssemblyFullName(dllName))
                    continue;

                int lineNum = FindExternalReferenceLineNumber(ruleText, "AddReference", dllName);
                if (lineNum <= 0)
                {
                    // Try without the dll extension:
                    var dllShortName = AssemblyFinder.RemoveDllExtension(dllName);
                    if (dllShortName != dllName)
                        lineNum = FindExternalReferenceLineNumber(ruleText, "AddReference", dllShortName);
                }

                if (lineNum > 0)
                {
                    // Keys always end with an extension so they match dll names as they appear in
                    // compiler messages.
                    var fullDllName = AssemblyFinder.EnsureExtension(dllName);
                    dllLineNumbers[fullDllName] = lineNum;
                }
            }
            return dllLineNumbers;
        }

        internal static int FindDllLineNumber(string errorMessage, Dictionary<string, int> dllLineNumbers)
        {
            // The first key found in the message wins; dictionary order decides between
            // overlapping names.
            foreach (KeyValuePair<string, int> kv in dllLineNumbers)
            {
                if (errorMessage.IndexOf(kv.Key, StringComparison.OrdinalIgnoreCase) >= 0)
                {
                    return kv.Value;
                }
            }
            return 0;
        }
    }
}
