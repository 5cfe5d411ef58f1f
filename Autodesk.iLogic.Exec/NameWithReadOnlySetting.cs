/*
 * Pairs a name with a read-only flag. It is serializable, and its private setters keep it
 * unchanged once constructed; the parameterless constructor leaves Name null.
 */
using System;

namespace Autodesk.iLogic.Exec
{
    [Serializable]
    public class NameWithReadOnlySetting
    {
        public NameWithReadOnlySetting()
        {
        }

        public NameWithReadOnlySetting(string name, bool readOnly)
        {
            Name = name;
            ReadOnly = readOnly;
        }

        public string Name { get; private set; }
        public bool ReadOnly { get; private set; }
    }
}
