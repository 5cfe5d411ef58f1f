using System.Collections.Generic;
using System.Runtime.Serialization;

namespace Autodesk.iLogic.Exec.Security
{
  /// <summary>
  /// Member order in the data contract puts AssemblyName at 0 first. Name, Allowed and
  /// ApplyToDerivedTypes follow, and Allowed and ApplyToDerivedTypes share Order 2, so they are
  /// sorted alphabetically within that order.
  /// </summary>
  [DataContract]
  class ReferenceFilter
  {
    [DataMember(Order = 1)]
    internal string Name { get; set; }

    [DataMember(Order = 2)]
    internal bool Allowed { get; set; }

    [DataMember(Order = 2)]
    internal bool ApplyToDerivedTypes { get; set; }

    /// <summary>
    /// With EmitDefaultValue false, a null list is left out and reads back as null. HasChildren
    /// covers both null and empty.
    /// </summary>
    [DataMember(Order = 3, EmitDefaultValue = false)]
    internal List<ReferenceFilter> Children { get; set; }

    /// <summary>
    /// A false value is not written and reads back as false.
    /// </summary>
    [DataMember(Order = 4, EmitDefaultValue = false)]
    internal bool Hidden { get; set; }

    // needed for serialization
    internal ReferenceFilter() { }

    internal bool HasChildren
    {
      get { return Children != null && Children.Count > 0; }
    }
  }

  [DataContract]
  class AssemblyFilter : ReferenceFilter
  {
    [DataMember(Order = 0)]
    internal string AssemblyName { get; set; }

    // needed for serialization
    internal AssemblyFilter() { }
  }

  [DataContract]
  class ReferenceFilterTree
  {
    [DataMember]
    internal List<AssemblyFilter> AssemblyFilters { get; set; }
  }

  /// <summary>
  /// Used for editing the filter tree, just maintains a string path (from pass) that can be allowed or not
  /// </summary>
  class ReferenceFilterPath
  {
    internal List<string> Path { get; set; }
    internal bool Allowed { get; set; }
    /// <summary>
    /// MatchedTypeOrMember defaults to false.
    /// </summary>
    internal bool MatchedTypeOrMember { get; set; } // because not all filtering uses this, default init of false is fine

    internal ReferenceFilterPath()
    {
      Path = new List<string>();
    }

    internal ReferenceFilterPath(string topNode)
    {
      Path = new List<string> { topNode };
    }

    internal void Add(ReferenceFilter filter)
    {
      // The path takes the Allowed value of the last filter added. Adding a plain string keeps the
      // previous value.
      Path.Add(filter.Name);
      Allowed = filter.Allowed;
    }

    internal void Add(string name)
    {
      Path.Add(name);
    }

    internal string DisplayName
    {
      // For example, a path of "Inventor", "Application" displays as "Inventor.Application".
      get { return string.Join(".", Path); }
    }

    internal static ReferenceFilterPath EmptyTrue
    {
      // A new instance is built on every read, so callers can change it without affecting each
      // other.
      get { return new ReferenceFilterPath() { Allowed = true }; }
    }
  }
}
