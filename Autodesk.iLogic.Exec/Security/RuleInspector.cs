/*
 * Opens a compiled rule image with Mono.Cecil and walks every instruction of every method body. It
 * pairs string loads with the next call to catch late-bound uses, and checks direct calls against
 * the unsafe list by their declaring type. The result is a list of the offending full names,
 * without duplicates.
 */
using Mono.Cecil;
using Mono.Cecil.Cil;
using System;
using System.Collections.Generic;
using System.IO;

namespace Autodesk.iLogic.Exec.Security
{
  /// <summary>
  /// Reads a compiled rule with Mono.Cecil and lists the members of UnsafeDynamicMembers that it calls,
  /// late bound (by name, through NewLateBinding) or early bound on the type that the list names.
  /// </summary>
  class RuleInspector
  {
    /// <summary>
    /// An empty list means no unsafe member was found; CompileCodeHere then goes on to load the
    /// image.
    /// </summary>
    internal static List<string> FindUnsafeMembers(byte[] image)
    {
      var unsafeMembers = new UnsafeDynamicMembers();
      var found = new List<string>();
      using (var module = ModuleDefinition.ReadModule(new MemoryStream(image)))
      {
        foreach (var type in module.GetTypes())
        {
          foreach (var method in type.Methods)
          {
            // Methods without IL, such as abstract or extern ones, have nothing to scan.
            if (!method.HasBody)
              continue;
            // Holds the strings loaded since the last call; only the first one is taken as the
            // late-bound member name.
            var names = new List<string>();
            foreach (var instruction in method.Body.Instructions)
            {
              if (instruction.OpCode == OpCodes.Ldstr)
              {
                names.Add((string)instruction.Operand);
                continue;
              }
              var callee = instruction.Operand as MethodReference;
              // Other instructions, including newobj and any with a non-method operand, are
              // skipped and do not clear the collected strings.
              if (callee == null || (instruction.OpCode != OpCodes.Call && instruction.OpCode != OpCodes.Callvirt))
                continue;
              if (callee.DeclaringType.FullName == "Microsoft.VisualBasic.CompilerServices.NewLateBinding")
              {
                // the member name is the first string loaded since the last call
                if (names.Count > 0 && unsafeMembers.ContainsMethod(names[0]))
                  Add(found, unsafeMembers.GetMethodFullName(names[0]));
                else if (names.Count > 0 && unsafeMembers.ContainsProperty(names[0]))
                  Add(found, unsafeMembers.GetPropertyFullName(names[0]));
              }
              else
              {
                string name = callee.Name;
                bool isAccessor = name.StartsWith("get_", StringComparison.Ordinal) || name.StartsWith("set_", StringComparison.Ordinal);
                string fullName = isAccessor ? unsafeMembers.GetPropertyFullName(name.Substring(4)) : unsafeMembers.GetMethodFullName(name);
                // The match counts only when the callee's type and name equal the listed full
                // name; e.g. get_Foo on A.B matches only if the list gives A.B.Foo.
                if (fullName == callee.DeclaringType.FullName + "." + (isAccessor ? name.Substring(4) : name))
                  Add(found, fullName);
              }
              // Clearing after each call keeps a string loaded before one call from being read as
              // the name used by a later call.
              names.Clear();
            }
          }
        }
      }
      return found;
    }

    /// <summary>
    /// Keeps each name once, however many times it is called.
    /// </summary>
    static void Add(List<string> found, string name)
    {
      if (!found.Contains(name))
        found.Add(name);
    }
  }
}
