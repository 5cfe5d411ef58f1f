/*
 * Loads a DLL and uses reflection to find its public classes whose public fields or properties
 * have names in a supplied list. Each matching class is recorded with the list entries it matched,
 * and the result is left in the current AppDomain's data under "ScannedNames" instead of being
 * returned. SetValidNames must be called before ScanDll.
 */
using System;
using System.Collections.Generic;
using System.Reflection;

namespace Autodesk.iLogic.Exec
{
    [Serializable]
    public class AssemblyWithClassInfo
    {
        public string FileName
        {
            get;
            set;
        }

        public IClassesReceiver Receiver
        {
            get;
            set;
        }

        /// <summary>
        /// The NameWithReadOnlySetting objects themselves are what end up in each class's
        /// FieldNames, so each entry's ReadOnly flag carries through.
        /// </summary>
        public IList<NameWithReadOnlySetting> ValidNames
        {
            get;
            private set;
        }

        /// <summary>
        /// Pass a set of names that we want to search for in the classes in each Dll. Only names which
        /// actually exist in a specific class (via a Dll) will be returned.
        /// </summary>
        /// <param name="value"></param>
        public void SetValidNames(List<NameWithReadOnlySetting> value)
        {
            ValidNames = value;
        }

        /// <summary>
        /// "ScannedNames" is always set, even when loading or reflection fails, in which case the
        /// list may be empty or partial.
        /// </summary>
        public void ScanDll()
        {
            var scannedNames = new List<ClassWithFieldNames>();
            ScanDllInner(FileName, ValidNames, scannedNames);
            AppDomain.CurrentDomain.SetData("ScannedNames", scannedNames);
        }

        private static void ScanDllInner(string dllName, IEnumerable<NameWithReadOnlySetting> validNames, ICollection<ClassWithFieldNames> classes)
        {
            try
            {
                // LoadFrom loads the file into the current domain, so a scan leaves that assembly
                // loaded there.
                Assembly currAssembly = Assembly.LoadFrom(dllName);
                Type[] types = currAssembly.GetTypes();
                foreach (Type curType in types)
                {
                    // IsPublic is false for nested types, so public nested classes are skipped
                    // along with non-public types and non-classes.
                    if ((!curType.IsPublic) || (!curType.IsClass))
                        continue;
                    MemberInfo[] members = curType.GetMembers();
                    ClassWithFieldNames curClass = new ClassWithFieldNames();
                    curClass.ClassName = curType.Name;
                    curClass.ClassFullName = curType.FullName;
                    curClass.SetFieldNames(new List<NameWithReadOnlySetting>());
                    foreach (MemberInfo curMember in members)
                    {
                        // GetMembers returns public instance and static members; methods, events
                        // and other member kinds are filtered out by comparing the MemberType
                        // name.
                        string memType = curMember.MemberType.ToString();
                        if ((memType != "Field") && (memType != "Property"))
                            continue;
                        // Matching is ordinal and case-sensitive; if the list holds duplicate
                        // names, the first one wins.
                        var validName = FindValidName(curMember.Name, validNames);
                        if (validName != null)
                        {
                            curClass.FieldNames.Add(validName);
                        }
                    }
                    // Classes with no matching names are left out of the result.
                    if (curClass.FieldNames.Count > 0)
                        classes.Add(curClass);
                }
            }
            catch
            {
            }
        }

        private static NameWithReadOnlySetting FindValidName(string fieldName, IEnumerable<NameWithReadOnlySetting> validNames)
        {
            foreach (var curName in validNames)
            {
                if (string.Equals(fieldName, curName.Name, StringComparison.Ordinal))
                    return curName;
            }
            return null;
        }
    }
}
