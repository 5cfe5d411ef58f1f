using System;
using System.Collections.Generic;

namespace Autodesk.iLogic.Exec.Security
{
  /// <summary>
  /// Names of late-bound properties and methods that are flagged during rule inspection. Each maps
  /// to the type name used only for reporting.
  /// </summary>
  class UnsafeDynamicMembers
  {
    const string InventorApplication = "Inventor.Application";
    const string InventorFileManager = "Inventor.FileManager";
    /// <summary>
    /// Lookups ignore case, matching VB late binding, so "vbe" matches "VBE".
    /// </summary>
    readonly Dictionary<string, string> propertyNamesDict = new Dictionary<string, string>
                                              (StringComparer.OrdinalIgnoreCase);
    readonly Dictionary<string, string> methodNamesDict = new Dictionary<string, string>
                                              (StringComparer.OrdinalIgnoreCase);

    internal UnsafeDynamicMembers()
    {
      propertyNamesDict["VBAProjects"] = InventorApplication;
      propertyNamesDict["VBE"] = InventorApplication;
      // Keys are bare member names, so any member with this name is flagged whatever object it is
      // called on.
      propertyNamesDict["Application"] = "GoExcel"; // should not be reached, but..
      propertyNamesDict["ExcelWorkSheet"] = "Inventor.iFeatureTable"; // what's typically passed in
      propertyNamesDict["WorkSheet"] = "Inventor.ParameterTable"; // after accessed, but just for general reporting
      propertyNamesDict["FileSystemObject"] = InventorFileManager;
      propertyNamesDict["EnableRuleSecurityInspection"] = "Inventor.iLogicOptions";// want to make sure that rule doesn't turn simulation off - that should be an addin...
      propertyNamesDict["EventTriggersFilter"] = "Inventor.iLogicOptions"; // want to make sure that rule doesn't turn simulation off - that should be an addin...

      methodNamesDict["DeleteFile"] = InventorFileManager;
      methodNamesDict["MoveFile"] = InventorFileManager;
      methodNamesDict["Launch"] = "ThisDoc";
      methodNamesDict["RunMacro"] = "iLogicVb";
      methodNamesDict["StartExecutable"] = "Inventor.CommandManager";
      methodNamesDict["GetInterfaceObject"] = InventorApplication;
      methodNamesDict["GetInterfaceObject32"] = InventorApplication;
    }

    internal bool ContainsProperty(string name)
    {
      return propertyNamesDict.ContainsKey(name);
    }

    internal bool ContainsMethod(string name)
    {
      return methodNamesDict.ContainsKey(name);
    }

    internal string GetMethodFullName(string name)
    {
      return GetFullName(methodNamesDict, name);
    }

    internal string GetPropertyFullName(string name)
    {
      return GetFullName(propertyNamesDict, name);
    }

    /// <summary>
    /// An unlisted name is returned unchanged. For example, "DeleteFile" becomes
    /// "Inventor.FileManager.DeleteFile".
    /// </summary>
    static string GetFullName(Dictionary<string, string> dict, string name)
    {
      if (dict.TryGetValue(name, out string typeName))
        return typeName + "." + name; // we don't filter properties on the type they are used on right now, so this is all we need
      else
        return name;
    }
  }
}
